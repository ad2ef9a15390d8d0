' Builds and runs the queries for one date range and binds four grids: receipt lines grouped per
' article (or ingredient use from the receipt norm tables), plus closed invoices, delivery notes
' and write-offs. First the id lists in lblMT, lblOper, lblOdjel, lblKasa, lblIdent and lblPLU are
' turned into display names and into AND/OR clause fragments, and the check boxes and option
' buttons add type, food or drink, payment and tax rate fragments. A bit mask of the active list
' filters then picks one hand-written receipt query, and the fragments are concatenated into it;
' the other three queries do not depend on the mask. Each result is bound to its grid, the grid's
' named columns are summed into nudUkupno and its three siblings, and PrikaziUkupno is called with
' the number of the selected tab. The form fields mMjestaTroska and mIDArtikla keep the cost
' centre clause and the receipt id clause of the last run.
#Region "   IMPORTS "

Imports System.Data.OleDb
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Rendering

Imports System.Data.Common
Imports System.Data.SqlServerCe

#End Region

Partial Public Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills four grids for dtpDatumOd to dtpDatumDo: receipt sales or ingredient use, wholesale
    ''' invoices, delivery notes and write-offs, each with its total. The filters come from label
    ''' texts that hold comma-separated ids, where "0" means none selected. Several radio buttons
    ''' and check boxes add further clauses. Every clause fragment starts with a space and is simply
    ''' concatenated into the WHERE text.
    ''' </summary>
    Private Sub ZakljuceniRacuni()
        ' Operator clause on MPRGlava.Operater, built from lblOper. Only the receipt queries whose
        ' mask includes 4 append it. The invoice, delivery note and write-off queries have no
        ' operator filter, so a chosen operator narrows the first grid only.
        Dim pOperGr As String

        ' Despite its suffix, this holds the identifier group names shown in lblIdentNaziv, or the
        ' all-identifiers text from ml_string. It is never appended to a query.
        Dim pIdentGr As String

        ' Department clause on Artikli.Odjel. The receipt queries add it only when the mask
        ' includes 8, but the invoice, delivery note and write-off queries append it in every run.
        ' A department choice therefore narrows those three grids whatever else is selected.
        Dim pOdjelGr As String

        ' Cost centre clause against MPRGlava.MT for the receipt queries. After the loop the same
        ' text is copied to the form field mMjestaTroska.
        Dim pMTGr As String
        ' Cost centre clause for the invoice queries, written against VPRGlava.MT and built from
        ' the same lblMT ids as pMTGr.
        Dim pMTStavke As String

        ' Cost centre clause for both delivery note queries, written against OtpremnicaG.MT.
        Dim pMTOtp As String
        ' Id filter from lblPLU for delivery notes. It tests OtpremnicaS.IDArtikla in article mode
        ' and OtpremnicaN.IDSastojka in the two ingredient modes.
        Dim pMTStavkeOtp As String

        ' Cost centre clause for the write-off query, written against OtpisG.MT.
        Dim pMTOtpis As String
        ' Id filter from lblPLU for the write-off query. It is written against OtpisS.IDArtikla in
        ' every mode.
        Dim pMTStavkeOtpis As String

        ' Each lookup table below holds one result at a time and is overwritten on every loop
        ' pass, so Rows(0) always refers to the id just queried.
        Dim DTIdent As DataTable
        ' Comma-separated cost centre names for lblMTNaziv, or the all-centres text when no centre
        ' is chosen.
        Dim vMjesta_troska As String
        Dim DTMjestaTroska As DataTable
        ' Comma-separated operator names for lblOperNaziv, or the all-operators text.
        Dim vVrsta_prometa As String
        Dim DTVrstePrometa As DataTable
        ' Comma-separated department names for lblOdjelNaziv, or the all-departments text.
        Dim vGrupeVrstaRacuna As String
        Dim DTGrupeRacuna As DataTable

        ' Till clause on MPRGlava.Kasa. It comes from lblKasa when that label lists ids, and
        ' otherwise from the single value in cboKasa.
        Dim pBrivovik As String

        ' Despite its suffix, this holds the till names shown in lblBrivovikNaziv, not a clause.
        Dim pKasaGr As String

        ' DTNakl, DTOcisti and DTOStalo receive the invoice, delivery note and write-off results
        ' and are bound straight to dgvVPR, dgvOtpremnica and dgvOtpisi.
        Dim DTNakl As DataTable = Nothing
        ' These are the tax rate fragments. pPDVGlava is only an extra join for receipt lines.
        ' pPDVStavke, pPDVOtp and pPDVOtpis also carry the join of the line table itself, so those
        ' three are non-empty on both paths of the rate test below.
        Dim pPDVGlava As String
        Dim pPDVStavke As String
        Dim pPDVOtp As String
        Dim pPDVOtpis As String
        ' Id filter from lblPLU for the invoice queries. It tests VPRStavke.IDArtikla in article
        ' mode and VPRNorm.IDSastojka in the ingredient modes.
        Dim pSifraArt As String

        ' kolikoFiltera is a bit mask, not a count. A cost centre filter adds 1, a till 2, an
        ' operator 4, a department 8 and an identifier group 16. Each ElseIf below matches one
        ' exact combination. For example, cost centres plus operators give 1 + 4 = 5, and cost
        ' centres, tills and an identifier group give 1 + 2 + 16 = 19. A new filter needs the next
        ' free bit, 32, and branches written for the combinations that include it. Both the
        ' article block and the ingredient block test the same numbers, so they must be kept in
        ' step.
        Dim kolikoFiltera As Integer = 0

        ' Type filter for the receipt queries. It must start empty because the check boxes below
        ' only append to it, and the later test Podaci <> "" relies on that.
        Dim Podaci As String = ""
        ' Type filter for the invoice and delivery note queries. Only the two ingredient modes
        ' give it a value.
        Dim OtpPodaciStavke As String
        ' Type filter for the write-off query, derived from Podaci in every mode that sets Podaci.
        Dim OtpisPodaciStavke As String
        Dim DTOcisti As DataTable = Nothing
        Dim DTOStalo As DataTable = Nothing

        ' One Sql variable is reused for every query in turn. Each query is assigned in full just
        ' before its SelectResult call.
        Dim Sql As String = ""
        ' All four grids are cleared first, so no grid keeps the rows of the previous run while
        ' the new queries are built or if one of them fails.
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        ' Any error from poruka_radim(False) is swallowed so that the report still runs. It is
        ' called again with True on both exits of the Try below.
        Try
            Call poruka_radim(False)
        Catch ex As Exception
        End Try

        ' A filter adds its bit once, however many ids its label lists. For example, lblMT "2,5"
        ' adds 1, just as "2" does, so the mask records which filters are active and not how many
        ' ids each holds.
        If lblMT.Text <> "0" Then
            kolikoFiltera = kolikoFiltera + 1
        End If
        ' Bit 2 is set by either the till combo or lblKasa; pBrivovik below is built from lblKasa,
        ' or from the combo when lblKasa is "0".
        If (cboKasa.SelectedValue > 0 And cboKasa.SelectedValue <> Nothing) Or lblKasa.Text <> "0" Then
            ' Or and And are the non-short-circuit operators, so both sides of each are evaluated
            ' whatever the first side gives.
            kolikoFiltera = kolikoFiltera + 2
        End If
        ' Operators add 4, departments 8 and identifier groups 16. With all five filters set the
        ' mask is 1 + 2 + 4 + 8 + 16 = 31, the highest value the ElseIf chains test.
        If lblOper.Text <> "0" Then
            kolikoFiltera = kolikoFiltera + 4
        End If
        If lblOdjel.Text <> "0" Then
            kolikoFiltera = kolikoFiltera + 8
        End If
        If lblIdent.Text <> "0" Then
            kolikoFiltera = kolikoFiltera + 16
        End If

        ' The name and clause accumulators are cleared here because the loops below only append to
        ' them with += and &=.
        vMjesta_troska = ""
        pMTGr = ""
        pMTStavke = ""
        pMTOtpis = ""
        pMTOtp = ""

        ' The one-element array from ReDim is replaced by the result of Split. Split on "1,3"
        ' gives "1" and "3". A space after a comma stays in the piece, but Val skips blanks, so
        ' "1, 3" yields the same ids.
        Dim DTMjesta() As String
        ReDim DTMjesta(0)
        DTMjesta = Split(lblMT.Text, ",")

        ' "0" in the label means nothing is selected. Split("0") still returns one element, so the
        ' text test, not Count, decides. With several ids, the clauses are ORed inside one bracket
        ' and the bracket is ANDed to the query.
        If DTMjesta.Count > 0 And lblMT.Text <> "0" Then
            ' All four brackets open together and close together on the last id, so they always
            ' carry the same ids and the same number of OR terms.
            pMTGr = " and ("
            pMTStavke = " and ("
            pMTOtp = " and ("
            pMTOtpis = " and ("
            ' With one id the first pass is also the last, so the bracket wraps a single test:
            ' lblMT "4" gives " and ( MPRGlava.MT = 4 ) ". Val stops at the first character that
            ' cannot belong to a number, so a piece such as "12a" gives 12.
            For T As Integer = 0 To DTMjesta.Count - 1
                ' Example: lblMT "1,3" gives " and ( MPRGlava.MT = 1 or MPRGlava.MT = 3 ) ". The
                ' four strings get the same ids, each against its own header table. Val keeps the
                ' query numeric, because a piece that is not a number becomes 0 rather than text.
                pMTGr += " MPRGlava.MT = " & Val(DTMjesta(T))
                pMTStavke += " VPRGlava.MT = " & Val(DTMjesta(T))
                pMTOtp += " OtpremnicaG.MT = " & Val(DTMjesta(T))
                pMTOtpis += " OtpisG.MT = " & Val(DTMjesta(T))
                ' Each id must exist in MT with Aktivan=1, because Rows(0) is read without a row
                ' check. The lookup runs before the Try further down, so an error here is not
                ' reported by the message box at the end of the method.
                DTMjestaTroska = SelectResult("Select NazivMT from MT where Aktivan=1 and MT=" & Val(DTMjesta(T)))
                ' The last id closes every bracket and adds its name with no trailing comma.
                ' Earlier ids add " or" and a name followed by a comma, so for two centres the
                ' label reads first name, comma, second name.
                If T = DTMjesta.Count - 1 Then
                    pMTGr += " ) "
                    pMTStavke += " ) "
                    pMTOtp += " ) "
                    pMTOtpis += " ) "
                    vMjesta_troska &= DTMjestaTroska.Rows(0).Item("NazivMT")
                Else
                    ' " or" has no trailing space, but every test begins with one, so the text
                    ' reads "MPRGlava.MT = 1 or MPRGlava.MT = 3".
                    pMTGr += " or"
                    pMTStavke += " or"
                    pMTOtp += " or"
                    pMTOtpis += " or"
                    vMjesta_troska = vMjesta_troska & DTMjestaTroska.Rows(0).Item("NazivMT") & ","
                End If
            Next
        Else
            ' No cost centre chosen: all four clauses stay empty, so invoices, delivery notes and
            ' write-offs are not narrowed by cost centre at all.
            pMTGr = ""
            pMTStavke = ""
            pMTOtp = ""
            pMTOtpis = ""
            vMjesta_troska = ml_string(2458, "SVA MJESTA TROŠKA")
        End If


        ' The name labels are written here, before the Try that runs the queries. They therefore
        ' show the new selection even when a query fails afterwards.
        lblMTNaziv.Text = vMjesta_troska
        ' mMjestaTroska is a form field and keeps the cost centre clause of the last run. It is
        ' empty when no centre is picked, and it uses the MPRGlava table name.
        mMjestaTroska = pMTGr


        ' Operators follow the cost centre pattern, but only one clause is built, because only the
        ' receipt queries use it.
        vVrsta_prometa = ""
        pOperGr = ""
        Dim DTVrsta() As String
        ReDim DTVrsta(0)
        DTVrsta = Split(lblOper.Text, ",")

        ' The "0" text test decides here too. An empty label would give one empty piece, and since
        ' Val("") is 0 the clause would test Operater = 0 while the lookup asks for ID=0.
        If DTVrsta.Count > 0 And lblOper.Text <> "0" Then
            pOperGr = " and ("
            For V As Integer = 0 To DTVrsta.Count - 1
                ' Example: lblOper "7,9" gives " and ( MPRGlava.Operater = 7 or MPRGlava.Operater
                ' = 9 ) ".
                pOperGr += " MPRGlava.Operater = " & Val(DTVrsta(V))
                ' Rows(0) needs an Operateri row for each id. Unlike the cost centre lookup, this
                ' one has no active test.
                DTVrstePrometa = SelectResult("Select ImeOperatera from Operateri where ID=" & Val(DTVrsta(V)))
                ' The last operator id closes the bracket, and its name goes in without a comma.
                If V = DTVrsta.Count - 1 Then
                    pOperGr += " ) "
                    vVrsta_prometa &= DTVrstePrometa.Rows(0).Item("ImeOperatera")
                Else
                    pOperGr += " or"
                    vVrsta_prometa = vVrsta_prometa & DTVrstePrometa.Rows(0).Item("ImeOperatera") & ","
                End If
            Next
        Else
            ' No operator chosen: the clause is empty and no receipt is narrowed by operator.
            pOperGr = ""
            vVrsta_prometa = ml_string(5172, "SVI DJELATNICI - OPERATORI")
        End If
        lblOperNaziv.Text = vVrsta_prometa

        ' Departments use the same pattern against Artikli.Odjel. Every query in this method can
        ' test that column because each one joins Artikli.
        vGrupeVrstaRacuna = ""
        pOdjelGr = ""
        Dim DTGrupe() As String
        ReDim DTGrupe(0)
        DTGrupe = Split(lblOdjel.Text, ",")

        If DTGrupe.Count > 0 And lblOdjel.Text <> "0" Then
            ' Example: lblOdjel "2,6" gives " and ( Artikli.Odjel = 2 or Artikli.Odjel = 6 ) ".
            pOdjelGr = " and ("
            For GR As Integer = 0 To DTGrupe.Count - 1
                pOdjelGr += " Artikli.Odjel = " & Val(DTGrupe(GR))
                ' Rows(0) needs an Odjeli row for each selected department id.
                DTGrupeRacuna = SelectResult("Select Naziv from Odjeli where ID=" & Val(DTGrupe(GR)))

                If GR = DTGrupe.Count - 1 Then
                    pOdjelGr += " ) "
                    vGrupeVrstaRacuna &= DTGrupeRacuna.Rows(0).Item("Naziv")
                Else
                    pOdjelGr += " or"
                    vGrupeVrstaRacuna = vGrupeVrstaRacuna & DTGrupeRacuna.Rows(0).Item("Naziv") & ","
                End If
            Next
        Else
            ' No department chosen: the clause is empty in every query, including the three that
            ' append it in every run.
            pOdjelGr = ""
            vGrupeVrstaRacuna = ml_string(3616, "SVI ODJELI - GRUPE PROIZVODA")
        End If

        lblOdjelNaziv.Text = vGrupeVrstaRacuna

        ' Till ids from lblKasa take priority over the combo. The combo is used only when lblKasa
        ' is "0".
        pKasaGr = ""
        pBrivovik = ""
        Dim DTKasa() As String
        ReDim DTKasa(0)
        DTKasa = Split(lblKasa.Text, ",")
        ' pBrivovik is appended only in branches whose number includes 2, namely 3, 7, 11, 15, 19 and
        ' 23 in both blocks.
        If DTKasa.Count > 0 And lblKasa.Text <> "0" Then
            ' Example: lblKasa "1,2" gives " and ( MPRGlava.Kasa = 1 or MPRGlava.Kasa = 2 ) ".
            pBrivovik = " and ("
            For KA As Integer = 0 To DTKasa.Count - 1
                pBrivovik += " MPRGlava.Kasa = " & Val(DTKasa(KA))
                ' Rows(0) needs a Brivovik row whose BrBrivovik equals each selected id. DTVrstePrometa is
                ' reused here only to hold the till name.
                DTVrstePrometa = SelectResult("Select NazivBrivovik from Brivovik where BrBrivovik=" & Val(DTKasa(KA)))
                If KA = DTKasa.Count - 1 Then
                    pBrivovik += " ) "
                    pKasaGr = pKasaGr & DTVrstePrometa.Rows(0).Item("NazivBrivovik")
                Else
                    pBrivovik += " or"
                    pKasaGr = pKasaGr & DTVrstePrometa.Rows(0).Item("NazivBrivovik") & ","
                End If
            Next
        ElseIf cboKasa.SelectedValue > 0 And cboKasa.SelectedValue <> Nothing Then
            ' One till from the combo. Val turns the selected value into a number before it is
            ' written in, so combo value 3 gives " and ( MPRGlava.Kasa = 3 ) ".
            pBrivovik = " and ( MPRGlava.Kasa = " & Val(cboKasa.SelectedValue) & " ) "
            ' The combo's own text becomes the till name, so no Brivovik lookup is needed on this
            ' path.
            pKasaGr = cboKasa.Text
        Else
            ' This branch runs exactly when bit 2 was not set above. So no branch that expects a
            ' till clause can meet an empty pBrivovik.
            pBrivovik = ""
            pKasaGr = ml_string(5173, "SVA NAPLATNA MJESTA - BRIVOVIK")
        End If
        lblBrivovikNaziv.Text = pKasaGr

        pIdentGr = ""
        Dim DT() As String
        ReDim DT(0)
        DT = Split(lblIdent.Text, ",")
        If DT.Count > 0 And lblIdent.Text <> "0" Then
            For IG As Integer = 0 To DT.Count - 1
                ' Only the names are built from lblIdent; no SQL clause is made from this list.
                DTIdent = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=" & Val(DT(IG)))
                ' Rows(0) is read without a row check, so each id in lblIdent needs a row in
                ' IdentifikatoriGrupe with that IDGrupe.
                If IG = DT.Count - 1 Then
                    pIdentGr = pIdentGr & DTIdent.Rows(0).Item("NazivGrupe")
                Else
                    pIdentGr = pIdentGr & DTIdent.Rows(0).Item("NazivGrupe") & ","
                End If
            Next
        Else
            pIdentGr = ml_string(5174, "SVI IDENTIFIKATORI")
        End If
        lblIdentNaziv.Text = pIdentGr


        ' These filters are cleared before the mode test. If neither the article option nor an
        ' ingredient option is checked, they stay empty and every line counts.
        pSifraArt = ""
        pMTStavkeOtp = ""
        pMTStavkeOtpis = ""


        ' mIDArtikla is a form field, so it is cleared first. It stays empty when neither the
        ' article nor the ingredient option is checked.
        mIDArtikla = ""
        Dim DTPLU() As String
        ReDim DTPLU(0)
        ' Article mode: lblPLU holds article ids, matched against the IDArtikla column of each
        ' line table.
        If rbTrgoArtikli.Checked = True Then
            DTPLU = Split(lblPLU.Text, ",")
            ' No names are looked up for lblPLU. An id with no matching article therefore raises
            ' no error and simply matches no rows.
            If DTPLU.Count > 0 And lblPLU.Text <> "0" Then
                ' mIDArtikla filters receipt lines and is also kept in the form field. pSifraArt,
                ' pMTStavkeOtp and pMTStavkeOtpis go to the invoice, delivery note and write-off
                ' queries.
                mIDArtikla = " and ("
                pSifraArt = " and ("
                pMTStavkeOtp = " and ("
                pMTStavkeOtpis = " and ("
                For IP As Integer = 0 To DTPLU.Count - 1
                    ' Example: lblPLU "12,15" gives mIDArtikla " and ( MPRStavke.IDArtikla = 12 or
                    ' MPRStavke.IDArtikla = 15 ) ". The other three tables get the same shape.
                    mIDArtikla = mIDArtikla & " MPRStavke.IDArtikla = " & Val(DTPLU(IP))
                    pSifraArt = pSifraArt & " VPRStavke.IDArtikla = " & Val(DTPLU(IP))
                    pMTStavkeOtp = pMTStavkeOtp & " OtpremnicaS.IDArtikla = " & Val(DTPLU(IP))
                    pMTStavkeOtpis = pMTStavkeOtpis & " OtpisS.IDArtikla = " & Val(DTPLU(IP))
                    If IP = DTPLU.Count - 1 Then
                        mIDArtikla += " ) "
                        pSifraArt += " ) "
                        pMTStavkeOtp += " ) "
                        pMTStavkeOtpis += " ) "
                    Else
                        mIDArtikla += " or"
                        pSifraArt += " or"
                        pMTStavkeOtp += " or"
                        pMTStavkeOtpis += " or"
                    End If
                Next
            Else
                ' lblPLU at "0": all four id filters stay empty, so no article is excluded by id.
                mIDArtikla = ""
                pSifraArt = ""
                pMTStavkeOtp = ""
                pMTStavkeOtpis = ""
            End If
        ElseIf rbSastojci.Checked = True Or rbSasProizvodni.Checked = True Then
            ' Both ingredient options share this id filter. They differ only in the Artikli.Vrsta
            ' value set further down.
            DTPLU = Split(lblPLU.Text, ",")
            If DTPLU.Count > 0 And lblPLU.Text <> "0" Then
                mIDArtikla = " and ("
                pSifraArt = " and ("
                pMTStavkeOtp = " and ("
                pMTStavkeOtpis = " and ("
                For IP As Integer = 0 To DTPLU.Count - 1
                    ' In ingredient mode, lblPLU holds ingredient ids. They are matched against
                    ' the IDSastojka column of each norm table instead of the article id.
                    mIDArtikla = mIDArtikla & " MPRNorm.IDSastojka = " & Val(DTPLU(IP))
                    pSifraArt = pSifraArt & " VPRNorm.IDSastojka = " & Val(DTPLU(IP))
                    pMTStavkeOtp = pMTStavkeOtp & " OtpremnicaN.IDSastojka = " & Val(DTPLU(IP))

                    ' Write-offs are read from OtpisS alone, with no norm table. Their piece
                    ' therefore still tests OtpisS.IDArtikla, using the ids from lblPLU.
                    pMTStavkeOtpis = pMTStavkeOtpis & " OtpisS.IDArtikla = " & Val(DTPLU(IP))

                    If IP = DTPLU.Count - 1 Then
                        mIDArtikla += " ) "
                        pSifraArt += " ) "
                        pMTStavkeOtp += " ) "
                        pMTStavkeOtpis += " ) "
                    Else
                        mIDArtikla += " or"
                        pSifraArt += " or"
                        pMTStavkeOtp += " or"
                        pMTStavkeOtpis += " or"
                    End If
                Next
            Else
                mIDArtikla = ""
                pSifraArt = ""
                pMTStavkeOtp = ""
                pMTStavkeOtpis = ""
            End If
        End If


        ' Both non-receipt type filters start empty. Article mode fills only the write-off one.
        OtpPodaciStavke = ""
        OtpisPodaciStavke = ""

        ' Article mode: each ticked type box appends an OR term on MprStavke.Vrsta. chkTrgovacki
        ' and chkProizvodni append two values each, 9 with 96 and 3 with 93.
        If rbTrgoArtikli.Checked = True Then
            If chkProdajni.Checked = True Then
                Podaci += " or MprStavke.Vrsta = 0 "
            End If

            If chkMenu.Checked = True Then
                Podaci += " or MprStavke.Vrsta = 4 "
            End If

            If chkTrgovacki.Checked = True Then
                Podaci += " or MprStavke.Vrsta = 9 or MprStavke.Vrsta = 96 "
            End If

            If chkUsluga.Checked = True Then
                Podaci += " or MprStavke.Vrsta = 1 "
            End If

            If chkTrosak.Checked = True Then
                Podaci += " or MprStavke.Vrsta = 5 "
            End If

            If chkProizvodni.Checked = True Then
                Podaci += " or MprStavke.Vrsta = 3 or MprStavke.Vrsta = 93 "
            End If

            ' chkAmbALFE, chkAmbPET and chkAmbSTAKLO append 99, 97 and 98, one value each.
            If chkAmbALFE.Checked = True Then
                Podaci += " or MprStavke.Vrsta = 99 "
            End If

            If chkAmbPET.Checked = True Then
                Podaci += " or MprStavke.Vrsta = 97 "
            End If

            If chkAmbSTAKLO.Checked = True Then
                Podaci += " or MprStavke.Vrsta = 98 "
            End If

            ' With no type box ticked, Podaci stays empty and the article queries are not narrowed
            ' by type at all. The write-off filter then stays empty too.
            If Podaci <> "" Then
                Podaci = "(" & Podaci & ")"

                ' Every checked type adds " or ...", so the wrapped text always starts with "(
                ' or". Turning that into "and (" gives a valid AND group. Example: chkProdajni and
                ' chkMenu give "and ( MprStavke.Vrsta = 0  or MprStavke.Vrsta = 4 )". The result
                ' has no leading space, so whatever comes before Podaci in a query must end in a
                ' space. Replace touches only the opening bracket, because no later " or" follows
                ' a "(".
                If Mid(Podaci, 1, 4) = "( or" Then
                    Podaci = Replace(Podaci, "( or", "and (")
                End If

                OtpPodaciStavke = ""
                ' The write-off query has no MprStavke table, so the same type list is rewritten
                ' against Artikli.Vrsta, which it does join. OtpPodaciStavke is left empty in
                ' article mode, so the invoice and delivery note queries are not narrowed by type
                ' here.
                OtpisPodaciStavke = Replace(Podaci, "MprStavke", "Artikli")
            End If

        ElseIf rbSastojci.Checked = True Then

            ' Ingredient mode keeps Artikli.Vrsta = 2. The same text goes to invoices, delivery
            ' notes and write-offs, since each of those queries joins Artikli. Podaci is still
            ' empty at this point, so the result is just this clause with a leading space.
            Podaci = Podaci & " and ( Artikli.Vrsta = 2 )"

            OtpPodaciStavke = Podaci
            OtpisPodaciStavke = Podaci

        ElseIf rbSasProizvodni.Checked = True Then

            ' rbSasProizvodni does the same with Artikli.Vrsta = 3.
            Podaci = Podaci & " and ( Artikli.Vrsta = 3 )"

            OtpPodaciStavke = Podaci
            OtpisPodaciStavke = Podaci

        End If


        ' Payment pieces for the receipt article queries. Both start empty, so without rbBezRep
        ' the receipts are not narrowed by payment.
        Dim pSqlPlacanja As String = ""
        Dim KljucPlacanje As String = ""
        If rbBezRep.Checked = True Then
            ' With rbBezRep, only receipts with at least one payment row whose
            ' VrstePlacanja.Vrsta is not 2 are kept. The joined derived table holds each receipt
            ' id once, so receipt lines are not repeated in the sums. Only the
            ' article queries use pSqlPlacanja and KljucPlacanje; the ingredient queries do not.
            pSqlPlacanja = "INNER JOIN (Select distinct MprPlacanja.ID from MprPlacanja INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2) Placanja on MprGlava.ID=Placanja.ID "
            KljucPlacanje = ""
        End If


        ' SortPrema orders the main grid, OrderPrema the invoice and delivery note grids, and
        ' OrderPremaProd the write-off grid. In article mode the main grid may sort on
        ' MprStavke.NazivArtikla because that column is in its GROUP BY. The other grids group on
        ' Artikli.Naziv instead. In ingredient mode, a department sort reaches only the main grid;
        ' the others stay sorted by name.
        Dim SortPrema As String = ""
        Dim OrderPrema As String = ""
        Dim OrderPremaProd As String = ""
        If rbTrgoArtikli.Checked Then
            If rbSortNaziv.Checked = True Then
                SortPrema = " ORDER BY MprStavke.NazivArtikla"
                OrderPrema = " ORDER BY Artikli.Naziv"
                OrderPremaProd = " ORDER BY Artikli.Naziv"
            Else
                ' A department sort orders by the id Artikli.Odjel, not by NazivOdjela, so
                ' departments come out in id order.
                SortPrema = " ORDER BY Artikli.Odjel"
                OrderPrema = " ORDER BY Artikli.Odjel"
                OrderPremaProd = " ORDER BY Artikli.Odjel"
            End If
        ElseIf rbSastojci.Checked = True Or rbSasProizvodni.Checked = True Then
            ' In ingredient mode a name sort uses Artikli.Naziv for every grid, because the norm
            ' queries do not read MprStavke.
            If rbSortNaziv.Checked = True Then
                SortPrema = " ORDER BY Artikli.Naziv"
                OrderPrema = " ORDER BY Artikli.Naziv"
                OrderPremaProd = " ORDER BY Artikli.Naziv"
            Else
                SortPrema = " ORDER BY Artikli.Odjel"
                OrderPrema = " ORDER BY Artikli.Naziv"
                OrderPremaProd = " ORDER BY Artikli.Naziv"
            End If
        End If

        ' Ticking both boxes or neither adds no clause. chkHrana alone keeps Artikli.Hrana = 1,
        ' and chkPice alone keeps Artikli.Hrana = 0. The fragment is used by every query, since
        ' all of them join Artikli.
        Dim pHrana As String = ""
        If chkHrana.Checked = True And chkPice.Checked = True Then
            pHrana = ""
        ElseIf chkHrana.Checked = True And Not chkPice.Checked Then
            ' Each food or drink fragment starts with " and" and ends in a space. It can therefore
            ' sit between any two other fragments without running words together.
            pHrana = " and Artikli.Hrana = 1 "
        ElseIf Not chkHrana.Checked = True And chkPice.Checked Then
            pHrana = " and Artikli.Hrana = 0 "
        End If

        ' The clause names MPRGlava, so it can only go into the receipt queries. When the box is
        ' checked, the block at the end that fills the other grids is skipped.
        Dim pPDVDostava As String = ""
        ' The clause ends in a space. That matters in the branches that append "and
        ' (Artikli.Iden1=" straight after it.
        If chkPDV2.Checked = True Then
            pPDVDostava = " and MPRGlava.PDV2Dostava = 1 "
        End If

        ' All four are reset first, so the rate test alone decides which joins are used.
        pPDVGlava = ""
        pPDVStavke = ""
        pPDVOtp = ""
        pPDVOtpis = ""

        ' The rate filter is built only when the form field mSUSPDV is non-zero. With 0, the line
        ' tables are joined plainly and cboPDV has no effect on any query.
        If mSUSPDV <> 0 Then

            ' The rate test passes a row whose PorezID equals the chosen rate. It passes every row
            ' when the combo value is -1, because "-1=-1" is then true; with value 3 the clause
            ' reads "(PorezID=3 or -1=3)". The subquery is grouped by id and BrStavke, so it
            ' returns at most one row per receipt line. The join therefore cannot repeat a
            ' line and multiply its quantity in the sums. With a chosen rate it is an INNER JOIN,
            ' so lines without that rate drop out.
            pPDVGlava = If(Val(cboPDV.SelectedValue) = -1, " LEFT", " INNER") & " JOIN (Select id,BrStavke from MPRPorezi where VrstaPoreza=0 and (PorezID=" & Val(cboPDV.SelectedValue) & " or -1=" & Val(cboPDV.SelectedValue) & ") GROUP BY id,BrStavke) Porezi on MPRStavke.ID=Porezi.ID and MPRStavke.BrStavke=Porezi.BrStavke "
            ' The filtered derived table keeps the alias VPRStavke, and the two below keep
            ' OtpremnicaS and OtpisS. This lets the select list, WHERE and GROUP BY of the later
            ' queries work unchanged whether the rate filter is on or off. Each string starts with
            ' a space because it is appended straight after "FROM VPRGlava" and the like, with no
            ' separator.
            pPDVStavke = " INNER JOIN (select * from VPRStavke where (PDVID=" & Val(cboPDV.SelectedValue) & " or -1=" & Val(cboPDV.SelectedValue) & ")) VPRStavke ON VPRGlava.ID = VPRStavke.ID "
            ' Example: rate value 2 gives "INNER JOIN (Select * from OtpremnicaS where (PDVID=2 or
            ' -1=2)) OtpremnicaS", which keeps only delivery note lines with PDVID 2.
            pPDVOtp = " INNER JOIN (Select * from OtpremnicaS where (PDVID=" & Val(cboPDV.SelectedValue) & " or -1=" & Val(cboPDV.SelectedValue) & ")) OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID "
            ' Write-off lines link to their header through OtpisS.IDGlave, not through ID as the
            ' other line tables do. The plain join in the Else branch below must use the same
            ' column.
            pPDVOtpis = " INNER JOIN ( select * from OtpisS where (PDVID=" & Val(cboPDV.SelectedValue) & " or -1=" & Val(cboPDV.SelectedValue) & ")) OtpisS ON OtpisG.ID = OtpisS.IDGlave "

        Else

            ' No rate filter: receipts get no extra join. The three other line tables are joined
            ' directly under their own names, which are the names the later select lists expect.
            pPDVGlava = ""
            pPDVStavke = " INNER JOIN VPRStavke ON VPRGlava.ID = VPRStavke.ID "
            pPDVOtp = " INNER JOIN OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID "
            pPDVOtpis = " INNER JOIN OtpisS ON OtpisG.ID = OtpisS.IDGlave "

        End If


        ' Failures from here on land in the Catch. Grids bound before a failure keep their rows,
        ' and grids not yet reached stay empty from the clearing at the top.
        Try


            ' Article mode picks one receipt query by kolikoFiltera. Each of these queries builds
            ' NazivArtikla from the receipt line's own name, two spaces and the article code.
            If rbTrgoArtikli.Checked = True Then

                ' Mask 0: none of the five list filters is set. The id, type, food or drink,
                ' payment, tax rate and PDV2 fragments still apply.
                If kolikoFiltera = 0 Then
                    ' MPC is the net retail value after both discounts. The line discount
                    ' MPRStavke.Popust comes off first, then the receipt discount MPRGlava.Popust
                    ' comes off what is left. Example: 2 pieces at 10.00 with 10 % on the line and
                    ' 5 % on the receipt give 20.00 gross, 18.00 after the line discount and 17.10
                    ' after the receipt discount. PopustUk is then 20.00 - 17.10 = 2.90 and
                    ' ProsProdaja is 17.10 / 2 = 8.55. MPRGlava.Popust can stand outside the sums
                    ' only because it is in GROUP BY. So one article sold under two receipt
                    ' discounts, or at two prices (MprStavke.MPC is grouped too), shows as
                    ' separate rows. nullif turns a summed quantity of zero into NULL, so the
                    ' averages come out NULL instead of failing on division by zero. With no cost
                    ' centre filter, MT is joined and MT.Aktivan = 1 drops receipts of inactive
                    ' centres. BETWEEN includes both ends, so the time part of dtpDatumDo is part
                    ' of the range.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava " & _
                    "INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pHrana & " and MT.Aktivan = 1 " & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 1 Then

                    ' Odjeli is LEFT JOINed in this branch, so articles without a matching
                    ' department still appear, with an empty NazivOdjela. The other branches use
                    ' INNER JOIN and leave such articles out. Branches that carry pMTGr do not
                    ' join MT. The ids in pMTGr have already passed the name lookup above, which
                    ' reads only cost centres with Aktivan=1.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava  " & _
                    "INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID LEFT JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & pMTGr & " " & Podaci & " " & pHrana & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla,Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 2 Then

                ElseIf kolikoFiltera = 3 Then

                    ' 1 + 2 = 3: cost centre and till. Example: lblMT "1" and lblKasa "2" put both
                    ' " and ( MPRGlava.MT = 1 ) " and " and ( MPRGlava.Kasa = 2 ) " into the
                    ' WHERE, so a receipt must match both.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & pMTGr & " " & pBrivovik & " " & Podaci & " " & pHrana & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 4 Then

                    ' 4: operators only. MT is joined and MT.Aktivan = 1 is tested, as in every
                    ' branch here that has a query but not bit 1.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava  " & _
                    "INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & pOperGr & " " & Podaci & " " & pHrana & " and MT.Aktivan = 1 " & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla,Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 5 Then

                    ' 1 + 4 = 5: cost centre and operator. The fragment order differs from branch
                    ' to branch. This does not change the result, because each fragment is a
                    ' self-contained AND group.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & pMTGr & " " & pOperGr & " " & Podaci & " " & pHrana & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 6 Then

                ElseIf kolikoFiltera = 7 Then

                    ' 1 + 2 + 4 = 7: cost centre, till and operator clauses together, with no MT
                    ' join.
                    Sql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & pMTGr & " " & pBrivovik & " " & pOperGr & " " & Podaci & " " & pHrana & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 8 Then

                    ' 8: department only, with MT joined. The active test is written MT.Aktivan=1,
                    ' which SQL reads the same as the spaced form.
                    Sql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pOdjelGr & " " & pHrana & " and MT.Aktivan=1 " & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 9 Then

                    ' 1 + 8 = 9: cost centre and department, with no MT join.
                    Sql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pMTGr & " " & pOdjelGr & " " & pHrana & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 10 Then

                ElseIf kolikoFiltera = 11 Then

                    ' 1 + 2 + 8 = 11: cost centre, till and department.
                    Sql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pMTGr & " " & pBrivovik & " " & pOdjelGr & " " & pHrana & pPDVDostava & _
                    " Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 12 Then

                    ' 4 + 8 = 12: department and operator, with MT joined for the active test.
                    Sql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pOdjelGr & " " & pOperGr & " " & pHrana & " and MT.Aktivan = 1 " & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 13 Then

                    ' 1 + 4 + 8 = 13: cost centre, department and operator.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pOdjelGr & " " & pOperGr & " " & pMTGr & " " & pHrana & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 14 Then

                ElseIf kolikoFiltera = 15 Then

                    ' 1 + 2 + 4 + 8 = 15: all four list filters. pBrivovik comes after pHrana
                    ' here, which works because pHrana is empty or ends in a space.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pOdjelGr & " " & pOperGr & " " & pMTGr & " " & pHrana & " " & pBrivovik & " " & pPDVDostava & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 16 Then

                    ' Bit 16 is set from lblIdent, but this clause matches one value,
                    ' cboIdentifikatori.SelectedValue, against the five columns Iden1 to Iden5. An
                    ' article passes when any of the five holds that value. lblIdent only supplies
                    ' the group names shown in lblIdentNaziv. The clause follows pPDVDostava
                    ' directly, so pPDVDostava must be empty or end in a space.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & "INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID " & "INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & "INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & KljucPlacanje & Podaci & " " & pHrana & " and MT.Aktivan = 1 " & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 17 Then

                    ' 1 + 16 = 17: cost centre plus the identifier test. With identifier value 5
                    ' the clause reads "and (Artikli.Iden1=5 or Artikli.Iden2=5 or ... or
                    ' Artikli.Iden5=5)".
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " " & "INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pMTGr & " " & pHrana & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla,Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 18 Then
                ElseIf kolikoFiltera = 19 Then
                    ' 1 + 2 + 16 = 19. pHrana runs straight into pMTGr with no space between them.
                    ' This works because pHrana is empty or ends in a space, and pMTGr starts with
                    ' one.
                    Sql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " " & "INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pHrana & pMTGr & " " & pBrivovik & " " & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 20 Then
                    ' 4 + 16 = 20: operators and identifier, with MT joined and tested active.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " " & "INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pHrana & pOperGr & " " & " and MT.Aktivan = 1 " & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 21 Then

                    ' 1 + 4 + 16 = 21: cost centre, operator and identifier.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " " & "INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pHrana & pMTGr & " " & pOperGr & " " & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 22 Then
                ElseIf kolikoFiltera = 23 Then

                    ' 1 + 2 + 4 + 16 = 23: cost centre, till, operator and identifier together.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MprStavke.IDArtikla, MPRStavke.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina, sum(MprStavke.Kolicina*MPRStavke.NC) as NC, ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as MPC, (((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100))/nullif(sum(MPRStavke.Kolicina),0)) as ProsProdaja, (sum(MPRStavke.Kolicina*MprStavke.NC)/nullif(sum(MPRStavke.Kolicina),0)) as ProsNabava , sum(MPRStavke.Kolicina*MPRStavke.MPC)-((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))- ((sum(MprStavke.Kolicina*MPRStavke.MPC)-SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100))* MPRGlava.Popust/100)) as PopustUk " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & pSqlPlacanja & " " & "INNER JOIN Artikli ON MprStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    pPDVGlava & _
                    "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & KljucPlacanje & " " & Podaci & " " & pHrana & pMTGr & " " & pBrivovik & " " & pOperGr & " " & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    "Group by MprStavke.IDArtikla, MprStavke.MPC, MprStavke.NazivArtikla, Artikli.Sifra, Artikli.Odjel,MPRGlava.Popust,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 24 Then
                ElseIf kolikoFiltera = 25 Then
                ElseIf kolikoFiltera = 26 Then
                ElseIf kolikoFiltera = 27 Then
                ElseIf kolikoFiltera = 28 Then
                ElseIf kolikoFiltera = 29 Then
                ElseIf kolikoFiltera = 30 Then
                ElseIf kolikoFiltera = 31 Then
                End If


            ElseIf rbSastojci.Checked = True Or rbSasProizvodni.Checked = True Then
                ' pPDVGlava joins on MPRStavke, which the norm queries do not read, so in
                ' ingredient mode the tax rate does not narrow this grid. The Artikli.Vrsta test
                ' in Podaci applies here to the ingredient's own article row.
                If kolikoFiltera = 0 Then
                    ' Ingredient use is the sold quantity times the norm. Example: 10 portions
                    ' with Normativ 0.2 and NC 5.00 give Kolicina 2, NC 10.00 and ProsNabava 10.00
                    ' / 2 = 5.00. MPC, ProsProdaja and PopustUk are fixed at 0 so that the columns
                    ' match the article query bound to the same grid. Without a cost centre
                    ' filter, MT is joined so that only active centres count.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pHrana & Podaci & "  and MT.Aktivan = 1 " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv, Artikli.Odjel,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 1 Then
                    ' With a cost centre filter, MT is not joined; the selected ids were already
                    ' checked active by the name lookup.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava " & _
                    " INNER JOIN MPRNorm ON MPRGlava.ID = MPRNorm.Id " & _
                    " INNER JOIN Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pHrana & Podaci & " " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 2 Then

                ElseIf kolikoFiltera = 3 Then
                    ' 1 + 2 = 3: norm rows of receipts from the chosen centres and tills. The
                    ' GROUP BY has no price column, so each ingredient gives one row.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) as NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pHrana & " " & Podaci & " " & pBrivovik & " " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 4 Then
                    ' 4: operators only, with MT joined for the active test.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pOperGr & " " & pHrana & Podaci & "  and MT.Aktivan = 1 " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 5 Then

                    ' 1 + 4 = 5: cost centre and operator, with no MT join.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pOperGr & " " & pHrana & Podaci & " " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 6 Then

                ElseIf kolikoFiltera = 7 Then

                    ' 1 + 2 + 4 = 7: cost centre, operator and till.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pOperGr & " " & pHrana & " " & pBrivovik & " " & Podaci & " " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 8 Then
                    ' 8: Artikli is joined on IDSastojka, so the department test reads the
                    ' ingredient's department, not the department of the article sold.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pOdjelGr & " " & pHrana & Podaci & "  and MT.Aktivan = 1 " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 9 Then
                    ' 1 + 8 = 9: cost centre and ingredient department.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pOdjelGr & " " & pHrana & Podaci & " " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 10 Then

                ElseIf kolikoFiltera = 11 Then
                    ' 1 + 2 + 8 = 11: cost centre, till and department.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pOdjelGr & " " & pHrana & " " & pBrivovik & " " & Podaci & " " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 12 Then
                    ' 4 + 8 = 12: department and operator, with MT joined.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pOdjelGr & " " & pOperGr & " " & pHrana & Podaci & "  and MT.Aktivan = 1 " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 13 Then
                    ' 1 + 4 + 8 = 13: cost centre, department and operator.
                    Sql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pOdjelGr & " " & pOperGr & " " & pMTGr & " " & pHrana & Podaci & " " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 14 Then

                ElseIf kolikoFiltera = 15 Then
                    ' 1 + 2 + 4 + 8 = 15: all four list filters.
                    Sql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pOdjelGr & " " & pOperGr & " " & pHrana & " " & pBrivovik & " " & Podaci & " " & pPDVDostava & " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 16 Then
                    ' 16: the identifier test also reads the ingredient's Artikli row. It
                    ' therefore keeps ingredients that carry the chosen identifier, not the
                    ' articles sold.
                    Sql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                     " FROM MPRGlava INNER JOIN " & _
                     " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                     " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                     " INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                     " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pHrana & Podaci & " " & " and MT.Aktivan = 1 " & pPDVDostava & " and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                     " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema

                ElseIf kolikoFiltera = 17 Then

                    ' 1 + 16 = 17: cost centre and identifier, with no MT join.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pHrana & Podaci & " " & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 18 Then
                ElseIf kolikoFiltera = 19 Then
                    ' 1 + 2 + 16 = 19: cost centre, till and identifier.
                    Sql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pHrana & " " & pBrivovik & " " & Podaci & " " & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 20 Then
                    ' 4 + 16 = 20: operator and identifier, with MT joined and tested active.
                    Sql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pOperGr & " " & pHrana & Podaci & " " & " and MT.Aktivan = 1 " & pPDVDostava & " and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 21 Then
                    ' 1 + 4 + 16 = 21: cost centre, operator and identifier.
                    Sql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                   " FROM MPRGlava INNER JOIN " & _
                   " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                   " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                   " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pOperGr & " " & pHrana & Podaci & " " & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                   " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 22 Then
                ElseIf kolikoFiltera = 23 Then
                    ' 1 + 2 + 4 + 16 = 23: cost centre, operator, till and identifier.
                    Sql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  MPRNorm.IDSastojka, SUM(MPRNorm.Kolicina * MPRNorm.Normativ) AS Kolicina,  sum(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC) AS NC, 0 AS MPC,  Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC)/nullif(SUM(MPRNorm.Kolicina * MPRNorm.Normativ),0)) as ProsNabava , 0 as PopustUk " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRNorm ON MPRGlava.ID = MPRNorm.Id INNER JOIN " & _
                    " Artikli ON MPRNorm.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " & _
                    " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mIDArtikla & " " & pMTGr & " " & pOperGr & " " & pHrana & " " & pBrivovik & " " & Podaci & " " & pPDVDostava & "and (Artikli.Iden1=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden2=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden3=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden4=" & Val(cboIdentifikatori.SelectedValue) & " or Artikli.Iden5=" & Val(cboIdentifikatori.SelectedValue) & ") " & _
                    " GROUP BY MPRNorm.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & SortPrema
                ElseIf kolikoFiltera = 24 Then
                ElseIf kolikoFiltera = 25 Then
                ElseIf kolikoFiltera = 26 Then
                ElseIf kolikoFiltera = 27 Then
                ElseIf kolikoFiltera = 28 Then
                ElseIf kolikoFiltera = 29 Then
                ElseIf kolikoFiltera = 30 Then
                ElseIf kolikoFiltera = 31 Then

                End If
            End If


            ' Article and ingredient queries feed the same grid, so they return the same aliases:
            ' NazivOdjela, Odjel, one id column, NazivArtikla, Kolicina, NC, MPC, ProsProdaja,
            ' ProsNabava and PopustUk. Renaming an alias in one branch must be repeated in every
            ' branch.
            dgvPregledRobno.DataSource = SelectResult(Sql)

            ' The total sums the bound rows instead of running another query, so it matches what
            ' the grid holds.
            Dim pUkupnoPromet As Decimal = 0
            ' With no rows, nudUkupno is set to 0.
            If dgvPregledRobno.RowCount > 0 Then

                ' Each cell is an Object added to the Decimal through late binding. A value that
                ' cannot convert throws, which ends the Try and skips every query still to come.
                For i As Integer = 0 To dgvPregledRobno.RowCount - 1
                    ' Only rbTrgoArtikli is tested, so both ingredient options take the NC branch.
                    If rbTrgoArtikli.Checked = True Then
                        ' Article mode totals the net retail value MPC. Ingredient mode totals
                        ' cost NC, because MPC is always 0 there. Cells are read by the grid's
                        ' column names, so renaming those columns in the designer breaks these
                        ' sums.
                        pUkupnoPromet = pUkupnoPromet + dgvPregledRobno.Rows(i).Cells("MPC").Value
                    Else
                        pUkupnoPromet = pUkupnoPromet + dgvPregledRobno.Rows(i).Cells("NC").Value
                    End If
                Next
            End If
            ' This is set before the other grids are queried, so it is already updated if a later
            ' query fails.
            nudUkupno.Value = pUkupnoPromet
            ' When chkPDV2 is checked, only the receipt grid is filled. Invoices, delivery notes
            ' and write-offs stay empty from the clearing at the top, and nudUkupnoVPR,
            ' nudUkupnoOtp and nudUkupnoOtpis are not assigned on this path.
            If Not chkPDV2.Checked Then


                ' Article mode reads invoice and delivery note lines. The ingredient modes read
                ' their norm tables instead, VPRNorm and OtpremnicaN.
                If rbTrgoArtikli.Checked = True Then


                    ' Invoice value per line is the quantity times the wholesale price, less the
                    ' rebate amount, plus the tax amount. Example: 3 pieces with VPC 10.00,
                    ' RabatIznos 1.00 and PDVIznos 2.25 give MPC 3 x 11.25 = 33.75, PopustUk 3 x
                    ' 1.00 = 3.00 and ProsProdaja 11.25. Only closed (Zakljuceno=1) and not
                    ' cancelled (Storno=0) invoices count. They are dated by DatumZaklj, not by a
                    ' receipt date. VprStavke.VPC is grouped, so one article at two prices gives
                    ' two rows. The tax filter, when on, comes in through pPDVStavke.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, VPRStavke.IDArtikla, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(VPRStavke.Kolicina) as Kolicina, sum(VPRStavke.Kolicina*VPRStavke.NC) as NC, SUM(VPRStavke.Kolicina*(VPRStavke.VPC-VPRStavke.RabatIznos+VPRStavke.PDVIznos)) as MPC, SUM(VPRStavke.Kolicina*(VPRStavke.VPC-VPRStavke.RabatIznos+VPRStavke.PDVIznos))/nullif(sum(VPRStavke.Kolicina),0) as ProsProdaja, (sum(VPRStavke.Kolicina*VPRStavke.NC)/nullif(sum(VPRStavke.Kolicina),0)) as ProsNabava, sum(VPRStavke.Kolicina*VPRStavke.RabatIznos)  as PopustUk FROM VPRGlava" & pPDVStavke & " INNER JOIN Artikli ON VPRStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID where VPRGlava.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' and VPRGlava.Zakljuceno=1 and VPRGlava.Storno=0 " & pSifraArt & " " & OtpPodaciStavke & " " & pOdjelGr & " " & pHrana & " " & pMTStavke & "  Group by VPRStavke.IDArtikla, VprStavke.VPC, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" & OrderPrema
                    ' DTNakl is bound unchanged. The totals below read it back through the grid's
                    ' columns.
                    DTNakl = SelectResult(Sql)

                    dgvVPR.DataSource = DTNakl

                    ' Delivery notes are grouped without the price, so each article gives one row
                    ' whatever it was sold at. pMTStavkeOtp carries the article id filter for
                    ' OtpremnicaS, and pMTOtp carries the cost centre filter on OtpremnicaG.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, OtpremnicaS.IDArtikla, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(OtpremnicaS.Kolicina) as Kolicina, sum(OtpremnicaS.Kolicina*OtpremnicaS.NC) as NC, SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) as MPC, SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos))/nullif(sum(OtpremnicaS.Kolicina),0) as ProsProdaja, (sum(OtpremnicaS.Kolicina*OtpremnicaS.NC)/nullif(sum(OtpremnicaS.Kolicina),0)) as ProsNabava, sum(OtpremnicaS.Kolicina*OtpremnicaS.RabatIznos)  as PopustUk FROM OtpremnicaG" & pPDVOtp & " INNER JOIN Artikli ON OtpremnicaS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID where OtpremnicaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 " & pMTStavkeOtp & " " & OtpPodaciStavke & " " & pOdjelGr & " " & pHrana & " " & pMTOtp & "  Group by OtpremnicaS.IDArtikla, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" & OrderPrema
                    ' The delivery note grid is the one PrikaziUkupno(4) sums when TabPage4 is
                    ' selected.
                    DTOcisti = SelectResult(Sql)
                    dgvOtpremnica.DataSource = DTOcisti
                Else
                    ' Invoiced ingredients are the line quantity times NormativNetto. Example: 4
                    ' pieces with NormativNetto 0.25 and NC 8.00 give Kolicina 1 and NC 8.00. In
                    ' this mode pSifraArt matches VPRNorm.IDSastojka. pPDVStavke is not part of
                    ' this query, so the tax rate does not narrow it.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, VPRNorm.IDSastojka, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(VPRNorm.Kolicina * VPRNorm.NormativNetto) as Kolicina, sum(VPRNorm.Kolicina * VPRNorm.NormativNetto * VPRNorm.NC) as NC, 0 as MPC, 0 as ProsProdaja, (SUM(VPRNorm.Kolicina * VPRNorm.NormativNetto * VPRNorm.NC)/nullif(SUM(VPRNorm.Kolicina * VPRNorm.NormativNetto),0)) as ProsNabava, 0 as PopustUk FROM VPRGlava INNER JOIN VPRNorm ON VPRGlava.ID = VPRNorm.ID INNER JOIN Artikli ON VPRNorm.IDSastojka=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID where VPRGlava.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' and VPRGlava.Zakljuceno=1 and VPRGlava.Storno=0 " & pSifraArt & " " & OtpPodaciStavke & " " & pOdjelGr & " " & pHrana & " " & pMTStavke & "  Group by VPRNorm.IDSastojka, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" & OrderPrema
                    ' The result is bound to dgvVPR under the same aliases as the article query,
                    ' with IDSastojka in place of IDArtikla.
                    DTNakl = SelectResult(Sql)

                    dgvVPR.DataSource = DTNakl

                    ' Same calculation for delivery notes through OtpremnicaN. pMTStavkeOtp holds
                    ' the OtpremnicaN.IDSastojka filter in this mode.
                    Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, OtpremnicaN.IDSastojka, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(OtpremnicaN.Kolicina * OtpremnicaN.NormativNetto) as Kolicina, sum(OtpremnicaN.Kolicina * OtpremnicaN.NormativNetto * OtpremnicaN.NC) as NC, 0 as MPC, 0 as ProsProdaja, (SUM(OtpremnicaN.Kolicina * OtpremnicaN.NormativNetto * OtpremnicaN.NC)/nullif(SUM(OtpremnicaN.Kolicina * OtpremnicaN.NormativNetto),0)) as ProsNabava, 0 as PopustUk FROM OtpremnicaG INNER JOIN OtpremnicaN ON OtpremnicaG.ID = OtpremnicaN.ID INNER JOIN Artikli ON OtpremnicaN.IDSastojka=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID where OtpremnicaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 " & pMTStavkeOtp & " " & OtpPodaciStavke & " " & pOdjelGr & " " & pHrana & " " & pMTOtp & "  Group by OtpremnicaN.IDSastojka, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" & OrderPrema
                    ' It uses the same aliases as the article delivery note query, so
                    ' dgvOtpremnica can bind either result.
                    DTOcisti = SelectResult(Sql)
                    dgvOtpremnica.DataSource = DTOcisti
                End If

                ' Write-offs are read per article in both modes, through OtpisS.IDArtikla. Only
                ' Zakljuceno=1 is required; there is no Storno test. The value is the quantity
                ' times OtpisS.MPC; for example, 4 pieces at 2.50 give 10.00. PopustUk is always
                ' 0. The type filter is the Artikli form built above.
                Sql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, OtpisS.IDArtikla, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(OtpisS.Kolicina) as Kolicina, sum(OtpisS.Kolicina*OtpisS.NC) as NC, SUM(OtpisS.Kolicina*OtpisS.MPC) as MPC, SUM(OtpisS.Kolicina*OtpisS.MPC)/nullif(sum(OtpisS.Kolicina),0) as ProsProdaja, (sum(OtpisS.Kolicina*OtpisS.NC)/nullif(sum(OtpisS.Kolicina),0)) as ProsNabava, 0 as PopustUk FROM OtpisG" & pPDVOtpis & " INNER JOIN Artikli ON OtpisS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID where OtpisG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' and OtpisG.Zakljuceno=1 " & pMTStavkeOtpis & " " & OtpisPodaciStavke & " " & pOdjelGr & " " & pHrana & " " & pMTOtpis & "  Group by OtpisS.IDArtikla, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" & OrderPremaProd
                ' The write-off grid is the one PrikaziUkupno(3) sums when TabPage3 is selected.
                DTOStalo = SelectResult(Sql)
                dgvOtpisi.DataSource = DTOStalo

                ' Invoice total for nudUkupnoVPR. It is read from MPC1 in article mode and from
                ' NC1 otherwise, because MPC is 0 in the norm queries.
                Dim pUkupnoPromVPR As Decimal = 0
                ' With no invoice rows the total is set to 0; the
                ' same holds for the two totals below.
                If dgvVPR.RowCount > 0 Then

                    ' The invoice grid names its columns MPC1 and NC1. These must stay in step
                    ' with the designer, like MPC3/NC3 and MPC2/NC2 below.
                    For j As Integer = 0 To dgvVPR.RowCount - 1
                        If rbTrgoArtikli.Checked = True Then
                            ' Example: two rows with MPC1 33.75 and 12.00 give a total of 45.75.
                            pUkupnoPromVPR = pUkupnoPromVPR + dgvVPR.Rows(j).Cells("MPC1").Value
                        Else
                            pUkupnoPromVPR = pUkupnoPromVPR + dgvVPR.Rows(j).Cells("NC1").Value
                        End If
                    Next
                End If
                nudUkupnoVPR.Value = pUkupnoPromVPR

                ' Delivery note total for nudUkupnoOtp, taken from MPC3 or NC3 by the same mode
                ' test.
                Dim pUkupnoPromOtp As Decimal = 0
                If dgvOtpremnica.RowCount > 0 Then

                    For k As Integer = 0 To dgvOtpremnica.RowCount - 1
                        If rbTrgoArtikli.Checked = True Then
                            pUkupnoPromOtp = pUkupnoPromOtp + dgvOtpremnica.Rows(k).Cells("MPC3").Value
                        Else
                            pUkupnoPromOtp = pUkupnoPromOtp + dgvOtpremnica.Rows(k).Cells("NC3").Value
                        End If
                    Next
                End If
                nudUkupnoOtp.Value = pUkupnoPromOtp

                ' Write-off total for nudUkupnoOtpis. The write-off query is per article in every
                ' mode, so in ingredient mode NC2 holds the cost of the articles written off.
                Dim pUkupnoPromOtpis As Decimal = 0
                If dgvOtpisi.RowCount > 0 Then

                    For g As Integer = 0 To dgvOtpisi.RowCount - 1
                        If rbTrgoArtikli.Checked = True Then
                            pUkupnoPromOtpis = pUkupnoPromOtpis + dgvOtpisi.Rows(g).Cells("MPC2").Value
                        Else
                            pUkupnoPromOtpis = pUkupnoPromOtpis + dgvOtpisi.Rows(g).Cells("NC2").Value
                        End If
                    Next
                End If
                nudUkupnoOtpis.Value = pUkupnoPromOtpis

            End If


            ' The summary follows the visible tab. PrikaziUkupno gets 1 to 4 for TabPage1 to
            ' TabPage4, and nothing is called when another tab is selected.
            If Tab1.SelectedTab Is TabPage1 Then
                ' PrikaziUkupno sums the NC, MPC, Kolicina and PopustUK columns of the grid it is
                ' given into the four summary labels.
                Call PrikaziUkupno(1)
            ElseIf Tab1.SelectedTab Is TabPage2 Then
                ' For TabPage2, PrikaziUkupno(2) sums dgvVPR.
                Call PrikaziUkupno(2)
            ElseIf Tab1.SelectedTab Is TabPage3 Then
                ' For TabPage3, PrikaziUkupno(3) sums dgvOtpisi. Tab numbers follow PrikaziUkupno,
                ' not the order in which the queries run.
                Call PrikaziUkupno(3)
            ElseIf Tab1.SelectedTab Is TabPage4 Then
                ' For TabPage4, PrikaziUkupno(4) sums dgvOtpremnica.
                Call PrikaziUkupno(4)
            End If

            ' This line is reached only after every query and every total has succeeded.
            Call poruka_radim(True)

        Catch ex As Exception
            ' On failure PrikaziUkupno is not called, so the summary labels keep the text of the
            ' previous run.
            Call poruka_radim(True)
            ' Errors from the queries and the totals land here. The filter text and name lookups
            ' built before the Try are not covered by this handler.
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
