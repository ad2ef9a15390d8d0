''' <summary>
''' Builds per-article totals for a date range from MPR and VPR document items, shows them in
''' DataGridView1 and can print them as a report. On load, the MT, Odjeli and ten identifier-group
''' combos are filled, each with a -1 row meaning no filter, and any identifier combo whose group
''' has no entries is hidden. Articles are chosen through txtEAN: pressing Enter either resolves a
''' typed EAN or opens a search dialog, and the chosen IDs end up in lblPLU as a comma list, where
''' "0" means none. btnPrikazi_Click turns all these controls into SQL fragments and runs the query.
''' When one MT is chosen, it also adds a stock column through temporary tables on myConnection.
''' btnIspis_Click then passes whatever table the grid holds to the report, together with the filter
''' texts.
''' </summary>
Public Class frmStanjePoIdentifikatorima
    ''' <summary>
    ''' Closes the form without saving anything; filter choices are lost.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds SQL text from every filter control, runs it and binds the result to DataGridView1.
    ''' With one MT chosen, the rows are first stored in #Temp and joined with stock figures in
    ''' #Temp1. Otherwise the composed query is bound directly and Stanje stays null. Any exception
    ''' clears the wait message and is shown in a message box, so the grid keeps its previous
    ''' content.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try

            ' poruka_radim is called with False before the work and with True after it, on both
            ' the success and the error path. DoEvents lets the form repaint before the long query
            ' blocks the UI thread.
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' Only nudIDArtikla is reset here. The article filter itself is read from lblPLU and
            ' chkSviArtikli further down.
            If txtEAN.Text = "" Then nudIDArtikla.Value = 0

            ' Each fragment starts empty, so a filter that is not chosen simply adds nothing to
            ' the concatenated SQL.
            Dim CriterijMT, sql, CriterijOdjel, mUvjetNarucitelj, mUvjetNaruciteljVPR, mOrderBy, _
            mPDVJoinOrderBy, mCriterijMinusPoreza, lOrderBy, mCriterijMinusPorezaGlavni, sWHERE_IdentID As String
            Dim SQL_MPR_VPR As String

            CriterijMT = ""
            mPDVJoinOrderBy = ""
            CriterijOdjel = ""
            sWHERE_IdentID = ""
            mUvjetNarucitelj = ""
            mUvjetNaruciteljVPR = ""
            mCriterijMinusPoreza = ""
            mCriterijMinusPorezaGlavni = ""
            lOrderBy = ""
            mOrderBy = ""

            ' The two checkboxes map to four cases. The y.UkKol text is placed inside both halves
            ' of the query, and the #Temp text is used only in the stock branch. For example,
            ' Minus checked and Nula unchecked gives UkKol >= 0, which drops negative totals but
            ' keeps zero ones. With both checked, UkKol > 0 drops both. Because the halves are
            ' filtered separately, an article can be kept in one half and dropped in the other.
            If chkNePrikazujMinus.Checked = False And chkNePrikazujNula.Checked = False Then
                mCriterijMinusPoreza = ""
                mCriterijMinusPorezaGlavni = ""
            ElseIf chkNePrikazujMinus.Checked = True And chkNePrikazujNula.Checked = False Then
                mCriterijMinusPoreza = " and y.UkKol >= 0 "
                mCriterijMinusPorezaGlavni = " where #Temp.UkKol >= 0 "
            ElseIf chkNePrikazujMinus.Checked = True And chkNePrikazujNula.Checked = True Then
                mCriterijMinusPoreza = " and y.UkKol > 0 "
                mCriterijMinusPorezaGlavni = " where #Temp.UkKol > 0 "
            ElseIf chkNePrikazujMinus.Checked = False And chkNePrikazujNula.Checked = True Then
                mCriterijMinusPoreza = " and y.UkKol <> 0 "
                mCriterijMinusPorezaGlavni = " where #Temp.UkKol <> 0 "
            End If

            '*** sortiranje prema sifri ili nazivu
            ' NE MIJENJATI NAZIVE STUPACA NEGO SAMO REDOSLIJED
            If rbSortPoSifri.Checked = True Then
                ' lOrderBy ends the composed query and mOrderBy ends the final #Temp select; both
                ' are set together so either branch sorts the same way. If no sort radio button is
                ' checked, both stay empty and no ORDER BY is added.
                lOrderBy = " order by prm.sifra "
                mOrderBy = " order by #Temp.sifra "
            ElseIf rbSortPoNazivu.Checked = True Then
                lOrderBy = " order by prm.NazivArtikla "
                mOrderBy = " order by #Temp.NazivArtikla "
            ElseIf rbSortPoEanu.Checked = True Then
                lOrderBy = " order by prm.EAN "
                mOrderBy = " order by #Temp.EAN "
            End If
            '****konec sortiranja 

            If cboMT.SelectedValue = -1 Then


                ' -1 is the extra row that Load adds to cboMT, so it means every MT. No MT
                ' condition is added, and the stock branch further down is skipped.
                CriterijMT = ""
                mPDVJoinOrderBy = ""

            Else
                ' The same MT value is applied to MPRGlava in the MPR half and, through
                ' mPDVJoinOrderBy, to VPRGlava in the VPR half.
                CriterijMT = "and MprGlava.MT=" + cboMT.SelectedValue.ToString + " "
                mPDVJoinOrderBy = "and VPRGlava.MT=" + cboMT.SelectedValue.ToString + " "

            End If

            ' -1 is the extra row from Load. Any other value filters Artikli.Odjel, which is
            ' available in both halves after their LEFT JOIN to Artikli.
            If cboOdjeli.SelectedValue = -1 Then
                CriterijOdjel = ""
            Else
                CriterijOdjel = "and Artikli.Odjel=" & cboOdjeli.SelectedValue.ToString + " "
            End If

            'Identifikator grupa 1
            If cboIden1.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    ' Each of the ten groups is handled the same way. A positive identifier adds
                    ' an IN subquery on Artikli_Identifikatori for that IDGrupe, so the -1 row
                    ' adds nothing. The clauses are chained with AND, so an article must carry
                    ' every chosen identifier. For example, group 1 = 5 and group 3 = 12 require
                    ' both pairs to exist for that IDArtikla.
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=1 AND Artikli_Identifikatori.IdentID = " & cboIden1.SelectedValue & ")"
                End If
            End If

            'Identifikator grupa 2
            If cboIden2.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=2 AND Artikli_Identifikatori.IdentID = " & cboIden2.SelectedValue & ")"
                Else
                    sWHERE_IdentID = sWHERE_IdentID & " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & _
                    " where Artikli_Identifikatori.IDGrupe=2 AND Artikli_Identifikatori.IdentID = " & cboIden2.SelectedValue & ")"
                End If
            End If

            'Identifikator grupa 3
            If cboIden3.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=3 AND Artikli_Identifikatori.IdentID = " & cboIden3.SelectedValue & ")"
                Else
                    sWHERE_IdentID = sWHERE_IdentID & " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & _
                    " where Artikli_Identifikatori.IDGrupe=3 AND Artikli_Identifikatori.IdentID = " & cboIden3.SelectedValue & ")"
                End If
            End If

            'Identifikator grupa 4
            If cboIden4.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=4 AND Artikli_Identifikatori.IdentID = " & cboIden4.SelectedValue & ")"
                Else
                    sWHERE_IdentID = sWHERE_IdentID & " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & _
                    " where Artikli_Identifikatori.IDGrupe=4 AND Artikli_Identifikatori.IdentID = " & cboIden4.SelectedValue & ")"
                End If
            End If

            'Identifikator grupa 5
            If cboIden5.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=5 AND Artikli_Identifikatori.IdentID = " & cboIden5.SelectedValue & ")"
                Else
                    sWHERE_IdentID = sWHERE_IdentID & " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & _
                    " where Artikli_Identifikatori.IDGrupe=5 AND Artikli_Identifikatori.IdentID = " & cboIden5.SelectedValue & ")"
                End If
            End If

            'Identifikator grupa 6
            If cboIden6.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=6 AND Artikli_Identifikatori.IdentID = " & cboIden6.SelectedValue & ")"
                Else
                    sWHERE_IdentID = sWHERE_IdentID & " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & _
                    " where Artikli_Identifikatori.IDGrupe=6 AND Artikli_Identifikatori.IdentID = " & cboIden6.SelectedValue & ")"
                End If
            End If

            'Identifikator grupa 7
            If cboIden7.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=7 AND Artikli_Identifikatori.IdentID = " & cboIden7.SelectedValue & ")"
                Else
                    sWHERE_IdentID = sWHERE_IdentID & " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & _
                    " where Artikli_Identifikatori.IDGrupe=7 AND Artikli_Identifikatori.IdentID = " & cboIden7.SelectedValue & ")"
                End If
            End If

            'Identifikator grupa 8
            If cboIden8.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=8 AND Artikli_Identifikatori.IdentID = " & cboIden8.SelectedValue & ")"
                Else
                    sWHERE_IdentID = sWHERE_IdentID & " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & _
                    " where Artikli_Identifikatori.IDGrupe=8 AND Artikli_Identifikatori.IdentID = " & cboIden8.SelectedValue & ")"
                End If
            End If

            'Identifikator grupa 9
            If cboIden9.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=9 AND Artikli_Identifikatori.IdentID = " & cboIden9.SelectedValue & ")"
                Else
                    sWHERE_IdentID = sWHERE_IdentID & " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & _
                    " where Artikli_Identifikatori.IDGrupe=9 AND Artikli_Identifikatori.IdentID = " & cboIden9.SelectedValue & ")"
                End If
            End If

            'Identifikator grupa 10
            If cboIden10.SelectedValue > 0 Then
                If sWHERE_IdentID = "" Then
                    sWHERE_IdentID = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=10 AND Artikli_Identifikatori.IdentID = " & cboIden10.SelectedValue & ")"
                Else
                    sWHERE_IdentID = sWHERE_IdentID & " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & _
                    " where Artikli_Identifikatori.IDGrupe=10 AND Artikli_Identifikatori.IdentID = " & cboIden10.SelectedValue & ")"
                End If
            End If

            ' The accumulated AND clauses become the ON condition of an INNER JOIN that follows
            ' the derived table Prm. The join yields one row for each identifier row of a
            ' qualifying article. The GROUP BY over all Prm columns that follows in the query
            ' collapses those duplicates back to one row per Prm row.
            If sWHERE_IdentID <> "" Then
                sWHERE_IdentID = "INNER JOIN Artikli_Identifikatori ON " & _
                "Prm.IDArtikla=Artikli_Identifikatori.IDArtikla " & sWHERE_IdentID
            End If

            ' When "all articles" is unchecked, lblPLU holds the IDs chosen in txtEAN_KeyDown,
            ' separated by commas.
            If Not chkSviArtikli.Checked Then

                Dim arrPLU(0) As String
                arrPLU = Split(lblPLU.Text, ",")

                ' "0" is the marker for no chosen article, so an unchecked box with nothing chosen
                ' behaves like all articles. Microsoft.VisualBasic.Split always returns at least
                ' one element, so the Count test alone never excludes anything.
                If arrPLU.Count > 0 And lblPLU.Text <> "0" Then

                    mUvjetNarucitelj = " and ("
                    mUvjetNaruciteljVPR = " and ("
                    ' Builds an OR list in parallel for MPRStavke and VPRStavke. For example,
                    ' "12,15" gives " and ( MPRStavke.IDArtikla = 12 or MPRStavke.IDArtikla = 15 )
                    ' ": " or" is appended after each ID except the last, which gets the closing
                    ' parenthesis.
                    For i As Integer = 0 To arrPLU.Count - 1

                        mUvjetNarucitelj = mUvjetNarucitelj & " MPRStavke.IDArtikla = " & arrPLU(i)
                        mUvjetNaruciteljVPR = mUvjetNaruciteljVPR & " VPRStavke.IDArtikla = " & arrPLU(i)

                        If i = arrPLU.Count - 1 Then
                            mUvjetNarucitelj = mUvjetNarucitelj + " ) "
                            mUvjetNaruciteljVPR = mUvjetNaruciteljVPR + " ) "
                        Else
                            mUvjetNarucitelj = mUvjetNarucitelj + " or"
                            mUvjetNaruciteljVPR = mUvjetNaruciteljVPR + " or"
                        End If
                    Next i

                Else
                    mUvjetNarucitelj = ""
                    mUvjetNaruciteljVPR = ""
                End If
            End If

            ' Two SELECTs with identical column lists are joined by UNION ALL, so an article sold
            ' through both MPR and VPR appears as two rows. Each half collects item rows in X,
            ' sums them per IDArtikla and NazivArtikla in Y, then derives the remaining columns in
            ' Prm. Stanje is returned as null only to fill the last #Temp column. The period end
            ' is formatted with 23:59:59 so that documents from any time on the last day are
            ' included.
            SQL_MPR_VPR = "" & _
            "SELECT Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,Prm.MarzaKn,Prm.MarzaP, " & _
            "Prm.Netto,Prm.Brutto,Prm.PopustP, Prm.UkPopust,Prm.MPV,Prm.Popust1,Prm.Popust2, Prm.UkAmb, null as Stanje " & _
            "FROM " & _
                "(Select Y.IDArtikla, Artikli.Sifra, EAN.EAN , Y.NazivArtikla , Y.UkKol, Y.UkNC ,Y.MPV, Y.Popust1, Y.Popust2, " & _
                "Y.Popust1+Y.Popust2 as UkPopust, " & _
                "Y.MPV-Y.Popust1-Y.Popust2 as Brutto, " & _
                "Y.Netto, " & _
                "(Y.Netto  - Y.UkNC) as MarzaKn, " & _
                "case when y.UkNC=0 then 0 else ((Y.Netto-Y.UkNC)/y.UkNC)*100 end as MarzaP, " & _
                "y.UkAmb, " & _
                "case when y.MPV=0 then 0 else ((y.MPV-(Y.MPV-Y.Popust1-Y.Popust2))/y.mpv)*100 end as PopustP " & _
                "FROM " & _
                    "(select X.IDArtikla, x.NazivArtikla, " & _
                    "sum(X.Kolicina) as UkKol, " & _
                    "sum(X.Kolicina*NC) as UkNC, " & _
                    "sum(X.Kolicina*X.MPC) as MPV, " & _
                    "sum(X.Kolicina*X.MPC * X.PopustS/100) as Popust1, " & _
                    "sum (x.kolicina * X.MPC * (1-X.PopustS/100) * (X.PopustG/100)) as Popust2, " & _
                    "sum (x.kolicina * X.MPC * (1-X.PopustS/100) * ( 1 - X.PopustG / 100) / (1 + X.Stopa/100)) as Netto, " & _
                    "sum(x.Kolicina*x.Ambalaza)as UkAmb " & _
                    "from " & _
                        "(select MprStavke.IDArtikla, MprStavke.NazivArtikla , mprstavke.Kolicina, mprstavke.nc, " & _
                        "MPRStavke.MPC,MPRStavke.Popust as PopustS, MPRGlava.Popust as PopustG,mprporezi.stopa, MPRStavke.Ambalaza " & _
                        "from MPRGlava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " & _
                        "inner join MPRPorezi on ( MPRStavke.ID=MPRPorezi.ID and MPRStavke.BrStavke=MPRPorezi.BrStavke ) " & _
                        "where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MPRPorezi.VrstaPoreza=0 " & _
                        CriterijMT & mUvjetNarucitelj & _
                        " Union all " & _
                        " select MprStavke.IDArtikla, MprStavke.NazivArtikla , mprstavke.Kolicina, mprstavke.nc, " & _
                        "MPRStavke.MPC,MPRStavke.Popust as PopustS, MPRGlava.Popust as PopustG,MPRStavke.PDVStopa, MPRStavke.Ambalaza " & _
                        "from MPRGlava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " & _
                        "where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MPRGlava.BezPoreza=1 " & _
                        CriterijMT & mUvjetNarucitelj & _
                        " ) X  Group by X.IDArtikla, X.NazivArtikla ) Y  " & _
                "LEFT JOIN Artikli on Y.IDArtikla=Artikli.ID  LEFT JOIN EAN on Y.IDArtikla=EAN.IDArtikla  " & _
                "where EAN.GlavniEAN=1 " & CriterijOdjel & mCriterijMinusPoreza & " ) Prm " & sWHERE_IdentID & _
            " group by Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,Prm.MPV,Prm.Popust1, " & _
            "Prm.Popust2,Prm.PopustP,Prm.UkPopust,Prm.Brutto,Prm.Netto, Prm.MarzaKn, Prm.MarzaP, Prm.UkAmb " & _
            "UNION ALL SELECT Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,Prm.MarzaKn,Prm.MarzaP, " & _
            "Prm.Netto,Prm.Brutto,Prm.PopustP, Prm.UkPopust,Prm.MPV,Prm.Popust1,Prm.Popust2, Prm.UkAmb, null as Stanje " & _
            "FROM " & _
                "(Select Y.IDArtikla, Artikli.Sifra, EAN.EAN , Y.NazivArtikla , Y.UkKol, Y.UkNC ,Y.MPV, Y.Popust1, Y.Popust2, " & _
                "Y.Popust1+Y.Popust2 as UkPopust, " & _
                "Y.MPV-Y.Popust1-Y.Popust2 as Brutto, " & _
                "Y.Netto, " & _
                "(Y.Netto  - Y.UkNC) as MarzaKn, " & _
                "case when y.UkNC=0 then 0 else ((Y.Netto-Y.UkNC)/y.UkNC)*100 end as MarzaP, " & _
                "y.UkAmb, " & _
                "case when y.MPV=0 then 0 else ((y.MPV-(Y.MPV-Y.Popust1-Y.Popust2))/y.mpv)*100 end as PopustP " & _
                "FROM " & _
                    "(select X.IDArtikla, x.NazivArtikla, " & _
                    "sum(X.Kolicina) as UkKol, " & _
                    "sum(X.Kolicina*NC) as UkNC, " & _
                    "sum(X.Kolicina*X.MPC) as MPV, " & _
                    "sum(X.Kolicina*X.MPC * X.PopustS/100) as Popust1, " & _
                    "sum (x.kolicina * X.MPC * (1-X.PopustS/100) * (X.PopustG/100)) as Popust2, " & _
                    "sum (x.kolicina * X.MPC * (1-X.PopustS/100) * ( 1 - X.PopustG / 100) / (1 + X.Stopa/100)) as Netto, " & _
                    "sum(x.Kolicina*x.Ambalaza)as UkAmb " & _
                            "from (select vprStavke.IDArtikla, vprStavke.NazivArtikla , vprStavke.Kolicina, vprStavke.nc, " & _
                            "vprStavke.MPC, vprStavke.rabat as PopustS, 0 as PopustG, vprstavke.pdvstopa as stopa, vPRStavke.Ambalaza " & _
                            "from vPRGlava inner join vPRStavke on vPRGlava.ID=vPRStavke.ID " & _
                            "where vPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & mPDVJoinOrderBy & mUvjetNaruciteljVPR & " " & _
                            ") X  " & _
                    "Group by X.IDArtikla, X.NazivArtikla " & _
                    ") Y  LEFT JOIN Artikli on Y.IDArtikla=Artikli.ID  " & _
                "LEFT JOIN EAN on Y.IDArtikla=EAN.IDArtikla  " & _
                "where EAN.GlavniEAN=1 " & CriterijOdjel & mCriterijMinusPoreza & _
                " ) Prm " & sWHERE_IdentID & _
            " group by Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,Prm.MPV,Prm.Popust1, " & _
            "Prm.Popust2,Prm.PopustP,Prm.UkPopust,Prm.Brutto,Prm.Netto, Prm.MarzaKn, Prm.MarzaP, Prm.UkAmb" & lOrderBy

            ' Stock can be added only when a single MT is chosen, because the stock procedure
            ' below takes one MT value.
            If cboMT.SelectedValue <> -1 Then
                ' #Temp and #Temp1 are local temporary tables, visible only to the session that
                ' created them. Every step below therefore has to run on myConnection's session,
                ' including the select passed to SelectResult.
                Dim CMD As New SqlClient.SqlCommand("", myConnection)
                ' A CommandTimeout of 0 lets these commands run without a time limit, since the
                ' aggregation and the stock procedure can be slow on large periods.
                CMD.CommandTimeout = 0

                ' An existing #Temp is dropped first so that a repeated run on the same session
                ' does not fail on CREATE TABLE. The INSERT has no column list, so the order of
                ' these columns must match the SELECT list of SQL_MPR_VPR position by position.
                sql = "" & _
                    "IF OBJECT_ID('tempdb..#Temp') IS NOT NULL DROP TABLE #Temp CREATE TABLE #Temp " & _
                    "( " & _
                    "IDArtikla bigint, " & _
                    " Sifra nvarchar(255), " & _
                    "EAN nvarchar(255), " & _
                    "NazivArtikla nvarchar(255), " & _
                    "UkKol numeric(18,3), " & _
                    "UkNC numeric(18,2), " & _
                    "MarzaKn numeric(18,2), " & _
                    "MarzaP numeric(18,2), " & _
                    "Netto numeric(18,2), " & _
                    "Brutto numeric(18,2), " & _
                    "PopustP numeric(18,2), " & _
                    "UkPopust numeric(18,2), " & _
                    "MPV numeric(18,2), " & _
                    "Popust1 numeric(18,2), " & _
                    "Popust2 numeric(18,2), " & _
                    "UkAmb numeric(18,2), " & _
                    "Stanje numeric(18,3) " & _
                    ") " & _
                    "INSERT INTO #Temp " & _
                    SQL_MPR_VPR

                CMD.CommandText = sql
                CMD.ExecuteNonQuery()

                ' INSERT ... EXEC stores the result set of dbo.StanjeNaDanNew. Its named column
                ' list must match the procedure's output columns in count and order. The procedure
                ' receives the MT, the period end with its time, the fixed values 'T', 0 and 0,
                ' and mStanjeArtikala.
                sql = "IF OBJECT_ID('tempdb..#Temp1') IS NOT NULL DROP TABLE #Temp1 CREATE TABLE #Temp1 " & _
                "( " & _
                "IDArtikla bigint, " & _
                " Saldo decimal(18,3), " & _
                "NC decimal(18,5), " & _
                "UkUlaz decimal(18,3), " & _
                " UkIzlaz decimal(18,3), " & _
                "id_inv_U bigint, " & _
                "datum_inv_U datetime, " & _
                " id_inv_T bigint, " & _
                "datum_inv_T datetime, " & _
                " NazivArtikla nvarchar(200), " & _
                " Vrsta int," & _
                "ProsUlNC decimal(18,5)) " & _
                "INSERT INTO #Temp1 (IDArtikla, Saldo,NC,UkUlaz,UkIzlaz,id_inv_U,datum_inv_U,id_inv_T,datum_inv_T,NazivArtikla,Vrsta,ProsUlNC) " & _
                "EXEC dbo.StanjeNaDanNew " & cboMT.SelectedValue & ", '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "','T',0,0," & mStanjeArtikala

                CMD.CommandText = sql
                CMD.ExecuteNonQuery()

                ' The RIGHT JOIN keeps every #Temp row even when the procedure returned no row for
                ' that article, and Stanje is then null. Both the MPR and the VPR row of an
                ' article receive the same Saldo. The minus/zero filter on UkKol is applied again
                ' here to each row, followed by the chosen sort.
                sql = "SELECT #Temp.IDArtikla, #Temp.Sifra, #Temp.EAN, #Temp.NazivArtikla, #Temp.UkKol, #Temp.UkNC, #Temp.MarzaKn, #Temp.MarzaP, #Temp.Netto, #Temp.Brutto, #Temp.PopustP, #Temp.UkPopust, #Temp.MPV, #Temp.Popust1, #Temp.Popust2, #Temp.UkAmb, #Temp1.Saldo as Stanje " & _
                "FROM #Temp1 right join #Temp on #Temp1.IDArtikla=#Temp.IDArtikla " & _
                mCriterijMinusPorezaGlavni & mOrderBy

                Dim dtTemp As DataTable = Nothing
                ' The DataTable bound here is later used by btnIspis_Click as the report's data
                ' source, so the report always shows the last displayed result.
                dtTemp = SelectResult(sql, Nothing, True)
                DataGridView1.DataSource = dtTemp


                ' The tables are dropped only after the result has been read into dtTemp. If an
                ' exception skips these drops, the next run's IF OBJECT_ID checks remove the old
                ' tables before creating new ones.
                CMD.CommandText = "DROP TABLE #Temp"
                CMD.ExecuteNonQuery()

                CMD.CommandText = "DROP TABLE #Temp1"
                CMD.ExecuteNonQuery()
            Else
                ' Without a single MT, the composed query is bound as it is. Stanje stays null and
                ' only the per-half UkKol filter applies.
                DataGridView1.DataSource = SelectResult(SQL_MPR_VPR, Nothing, True)
            End If

            ' Clears the wait state that was set at the start of the method.
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' The wait state is cleared first, so the error message does not appear over a busy
            ' indicator.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show("GREŠKA PRI PRIKAZU REALIZACIJE" & vbNewLine & vbNewLine & ex.Message, "ROBNI PREGLED REALIZACIJE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Load fills every filter control from the database and picks neutral defaults: the -1 rows,
    ''' and the current month from its first day to its last day.
    ''' </summary>
    Private Sub frmPregledRobniTRG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dt As DataTable

        ' MT
        dt = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' period 
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DaysInMonth gives 28 to 31 for the current month. Appending " 23:59:59" relies on
        ' implicit conversion of the Date to text and back, so the picker covers the whole last
        ' day.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month)) & " 23:59:59"

        ' odjeli
        cboOdjeli.DataSource = modSmartOffice.SelectResult("Select ID,Naziv from Odjeli " & _
         "UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
        ' The -1 row comes from Odjeli itself, so an empty Odjeli table leaves the combo with no
        ' items. In that case the user is asked to enter Odjeli and the combo is disabled.
        If cboOdjeli.Items.Count > 0 Then
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unesite odjele!", "Pregled realizacije robno", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
            cboOdjeli.Enabled = False
        End If


        '***************************************************
        'Identifikator grupa 1
        Dim dt3 As DataTable = Nothing
        ' The same UNION pattern as for MT gives one -1 'SVE ' row, drawn from all of
        ' Identifikatori, plus the identifiers of group 1. SelectedIndex -1 leaves the combo with
        ' nothing selected, so no identifier is preset.
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=1 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        cboIden1.DataSource = dt3
        cboIden1.DisplayMember = "NazivIdent"
        cboIden1.ValueMember = "IdentID"
        cboIden1.SelectedIndex = -1

        ' More than one row means the group has at least one real identifier besides the -1 row.
        ' Only then is the group name read from IdentifikatoriGrupe, whose first row is expected
        ' to exist, and the combo shown. Otherwise the label is blanked and the combo hidden.
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=1", Nothing, True)
            lblIden1.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden1.Visible = True
        Else
            lblIden1.Text = ""
            cboIden1.Visible = False
        End If

        'Identifikator grupa 2
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=2 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        ' Groups 2 to 10 repeat the group 1 pattern with their own IDGrupe. Each combo is left
        ' without a selection and is hidden when its group has no identifiers, and the blank
        ' labels also flow into the report parameters.
        cboIden2.DataSource = dt3
        cboIden2.DisplayMember = "NazivIdent"
        cboIden2.ValueMember = "IdentID"
        cboIden2.SelectedIndex = -1
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=2", Nothing, True)
            lblIden2.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden2.Visible = True
        Else
            lblIden2.Text = ""
            cboIden2.Visible = False
        End If

        'Identifikator grupa 3
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=3 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        cboIden3.DataSource = dt3
        cboIden3.DisplayMember = "NazivIdent"
        cboIden3.ValueMember = "IdentID"
        cboIden3.SelectedIndex = -1
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=3", Nothing, True)
            lblIden3.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden3.Visible = True
        Else
            lblIden3.Text = ""
            cboIden3.Visible = False
        End If

        'Identifikator grupa 4
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=4 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        cboIden4.DataSource = dt3
        cboIden4.DisplayMember = "NazivIdent"
        cboIden4.ValueMember = "IdentID"
        cboIden4.SelectedIndex = -1
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=4", Nothing, True)
            lblIden4.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden4.Visible = True
        Else
            lblIden4.Text = ""
            cboIden4.Visible = False
        End If

        'Identifikator grupa 5
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=5 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        cboIden5.DataSource = dt3
        cboIden5.DisplayMember = "NazivIdent"
        cboIden5.ValueMember = "IdentID"
        cboIden5.SelectedIndex = -1
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=5", Nothing, True)
            lblIden5.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden5.Visible = True
        Else
            lblIden5.Text = ""
            cboIden5.Visible = False
        End If

        'Identifikator grupa 6
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=6 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        cboIden6.DataSource = dt3
        cboIden6.DisplayMember = "NazivIdent"
        cboIden6.ValueMember = "IdentID"
        cboIden6.SelectedIndex = -1
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=6", Nothing, True)
            lblIden6.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden6.Visible = True
        Else
            lblIden6.Text = ""
            cboIden6.Visible = False
        End If

        'Identifikator grupa 7
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=7 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        cboIden7.DataSource = dt3
        cboIden7.DisplayMember = "NazivIdent"
        cboIden7.ValueMember = "IdentID"
        cboIden7.SelectedIndex = -1
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=7", Nothing, True)
            lblIden7.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden7.Visible = True
        Else
            lblIden7.Text = ""
            cboIden7.Visible = False
        End If
        'Identifikator grupa 8
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=8 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        cboIden8.DataSource = dt3
        cboIden8.DisplayMember = "NazivIdent"
        cboIden8.ValueMember = "IdentID"
        cboIden8.SelectedIndex = -1
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=8", Nothing, True)
            lblIden8.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden8.Visible = True
        Else
            lblIden8.Text = ""
            cboIden8.Visible = False
        End If
        'Identifikator grupa 9
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=9 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        cboIden9.DataSource = dt3
        cboIden9.DisplayMember = "NazivIdent"
        cboIden9.ValueMember = "IdentID"
        cboIden9.SelectedIndex = -1
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=9", Nothing, True)
            lblIden9.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden9.Visible = True
        Else
            lblIden9.Text = ""
            cboIden9.Visible = False
        End If
        'Identifikator grupa 10
        dt3 = modSmartOffice.SelectResult("Select IDentID ,NazivIdent from Identifikatori " & _
        "where IDGrupe=10 " & _
        "UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori " & _
        "order by IdentID", Nothing, True)
        cboIden10.DataSource = dt3
        cboIden10.DisplayMember = "NazivIdent"
        cboIden10.ValueMember = "IdentID"
        cboIden10.SelectedIndex = -1
        If dt3.Rows.Count > 1 Then
            Dim dtINP3 As DataTable
            dtINP3 = modSmartOffice.SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=10", Nothing, True)
            lblIden10.Text = dtINP3.Rows(0).Item("NazivGrupe")
            cboIden10.Visible = True
        Else
            lblIden10.Text = ""
            cboIden10.Visible = False
        End If
    End Sub
    Private Sub txtEAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' Selecting all the text on focus means a newly typed or scanned EAN replaces the previous
        ' one.
        txtEAN.SelectAll()
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Enter starts an article choice. The previous choice is reset first, so a failed lookup
        ' leaves lblPLU at "0", which btnPrikazi_Click treats as no article filter.
        If e.KeyCode = Keys.Enter Then

            ' *** ovo selektira "svi artikli
            chkSviArtikli.Checked = False
            lblPLU.Text = "0"
            lblNazivArtikla.Text = ""

            ' ako je EAN umetnut
            If txtEAN.Text <> "" Then
                Try
                    Dim dtTemp As DataTable = Nothing
                    ' The EAN is matched exactly, with single quotes doubled so that the text
                    ' stays one SQL literal. An unknown EAN shows a message and stops, leaving the
                    ' reset state in place.
                    dtTemp = modSmartOffice.SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                    If dtTemp.Rows.Count = 0 Then
                        dtTemp = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    ' The first matching EAN row supplies the article ID. PostaviArtikl then shows
                    ' the name and may replace txtEAN with the article's main EAN, and lblPLU
                    ' becomes that single ID.
                    nudIDArtikla.Value = dtTemp.Rows(0).Item("IDArtikla")

                    PostaviArtikl(nudIDArtikla.Value)
                    lblPLU.Text = nudIDArtikla.Value
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try

            Else
                ' An empty box opens the article search dialog, whose return value is a comma list
                ' of IDs or an empty string. The numeric arguments are passed as they stand.
                lblPLU.Text = frmFindPLU1.FindPLU(9, 96, 999, 0, 999, 999, 999, 999, 999, 999, 999)
                Dim arrPLU(0) As String
                arrPLU = Split(lblPLU.Text, ",")

                ' Several IDs keep the list in lblPLU and show a group caption instead of one
                ' name. nudIDArtikla is not changed on this path.
                If arrPLU.Count > 1 Then
                    lblNazivArtikla.Text = ml_string(3390, "GRUPA ARTIKALA")
                    SendKeys.Send(vbTab)
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub

                    End If
                Else
                    ' An empty return falls back to all articles, with lblPLU "0" and nudIDArtikla
                    ' 0.
                    If lblPLU.Text = "" Then
                        lblPLU.Text = "0"
                        chkSviArtikli.Checked = True
                        nudIDArtikla.Value = 0
                        Exit Sub

                    End If
                    ' A single ID is converted implicitly from the label text. An ID of 0 stops
                    ' before the article lookup.
                    nudIDArtikla.Value = lblPLU.Text
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub
                    End If
                    PostaviArtikl(nudIDArtikla.Value)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Looks up the article by nudIDArtikla.Value, which both callers set just before calling. It
    ''' shows the article's name and puts its main EAN, or else its first EAN, into txtEAN.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try
            Dim dtTemp As DataTable = Nothing
            dtTemp = modSmartOffice.SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)

            ' Rows(0) expects the article to exist; if it does not, the resulting exception is
            ' caught below and shown as a message.
            lblNazivArtikla.Text = dtTemp.Rows(0).Item("Naziv")


            Dim ima As Boolean = False

            ' stavim prvi i provjeravam da li je glavni
            dtTemp = modSmartOffice.SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            ' The loop stops at the first EAN flagged GlavniEAN. If none is flagged, the first
            ' row's EAN is used. An article with no EAN rows keeps the current text and focus.
            If dtTemp.Rows.Count > 0 Then
                For i As Integer = 0 To dtTemp.Rows.Count - 1
                    If dtTemp.Rows(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = dtTemp.Rows(i).Item("EAN")
                        ima = True
                        Exit For
                    Else
                        ima = False
                    End If

                Next
                If ima = False Then txtEAN.Text = dtTemp.Rows(0).Item("EAN")
                ' Tab moves focus on to the next control once the EAN is filled in, as the Enter
                ' handlers below do.
                SendKeys.Send(vbTab)
            End If
            dtTemp = Nothing

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub
    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' The wait state is shown in its own Try so that a failure there cannot stop the report
        ' from being built.
        Try

            poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception
        End Try

        Try

            ' The report takes the grid's current DataSource directly. Printing before any
            ' display, or after a failed one, uses whatever table the grid held at that point.
            Dim f As New rptPregledRealizacijeRobnoTRG2
            f.SetDataSource(DataGridView1.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = f
            'Parameters
            f.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            f.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            f.SetParameterValue("mOdjel", ml_string(77, "Odjel:"))

            f.SetParameterValue("NaslovDokumenta", ml_string(6677, "ROBNO MATERIJALNI PREGLED REALIZACIJE"))


            f.SetParameterValue("mRB", ml_string(57, "RB"))
            f.SetParameterValue("mSifra", ml_string(1475, "Šifra"))
            f.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            f.SetParameterValue("mUkupnaKolicina", ml_string(6702, "Ukupna količina"))
            f.SetParameterValue("mUkupnaNabava", ml_string(6703, "Ukupna nabava"))
            f.SetParameterValue("mUkupnaMarza", ml_string(6707, "Ukupna marža"))
            f.SetParameterValue("mUkupnaMarzaP", ml_string(6708, "Ukupna marža %"))
            f.SetParameterValue("mNettoPromet", ml_string(6706, "Netto promet"))
            f.SetParameterValue("mBruttoPromet", ml_string(6705, "Brutto promet"))
            f.SetParameterValue("mUkupnoPopust", ml_string(6709, "Ukupno popust %"))
            f.SetParameterValue("mTrenutnoStanje", ml_string(6710, "Trenutno stanje"))
            f.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))

            ' Header values come from module-level variables such as mNazivKorisnika and mOIB, not
            ' from this form.
            f.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            f.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            f.SetParameterValue("Tel", mTelefon)
            f.SetParameterValue("Fax", mFax)
            f.SetParameterValue("Ziro", mZiro)
            f.SetParameterValue("MB", mOIB)


            f.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            f.SetParameterValue("mFax", ml_string(23, "Fax:"))
            f.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            f.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' The filters are echoed as display text. Hidden identifier groups pass a blank label,
            ' and combos without a selection pass their Text as it stands.
            f.SetParameterValue("MT", cboMT.Text)
            f.SetParameterValue("Odjel", cboOdjeli.Text)

            f.SetParameterValue("IdenG1", lblIden1.Text)
            f.SetParameterValue("IdenG2", lblIden2.Text)
            f.SetParameterValue("IdenG3", lblIden3.Text)
            f.SetParameterValue("IdenG4", lblIden4.Text)
            f.SetParameterValue("IdenG5", lblIden5.Text)
            f.SetParameterValue("IdenG6", lblIden6.Text)
            f.SetParameterValue("IdenG7", lblIden7.Text)
            f.SetParameterValue("IdenG8", lblIden8.Text)
            f.SetParameterValue("IdenG9", lblIden9.Text)
            f.SetParameterValue("IdenG10", lblIden10.Text)
            f.SetParameterValue("Iden1", cboIden1.Text)
            f.SetParameterValue("Iden2", cboIden2.Text)
            f.SetParameterValue("Iden3", cboIden3.Text)
            f.SetParameterValue("Iden4", cboIden4.Text)
            f.SetParameterValue("Iden5", cboIden5.Text)
            f.SetParameterValue("Iden6", cboIden6.Text)
            f.SetParameterValue("Iden7", cboIden7.Text)
            f.SetParameterValue("Iden8", cboIden8.Text)
            f.SetParameterValue("Iden9", cboIden9.Text)
            f.SetParameterValue("Iden10", cboIden10.Text)

            ' The footer string combines the major, minor and build of the assembly version, the
            ' machine name, the user name and the current time.
            f.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & _
                My.Application.Info.Version.Minor & "." & _
                My.Application.Info.Version.Build & ", " & _
                My.Computer.Name & ", " & _
                My.User.Name & ", " & _
                Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            f.SetParameterValue("DatumOd", dtpDatumOd.Value)
            f.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' The viewer form is maximized and shown modelessly, so this form stays usable while
            ' the report is open.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' A failure while building the report resets the wait message and shows the error.
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)

        End Try
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub



    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter is turned into Tab so that keyboard users can step through the filters in tab
        ' order; the other Enter handlers below do the same.
        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub
    Private Sub cboOdjeli_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.GotFocus
    End Sub

    Private Sub cboOdjeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOdjeli.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboOdjeli_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.LostFocus
    End Sub
    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged

    End Sub

    Private Sub cboIden1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden1.GotFocus
    End Sub

    Private Sub cboIden1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden1.KeyDown
        If e.KeyCode = Keys.Enter Then


            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden1.LostFocus
    End Sub
    Private Sub cboIden1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIden1.SelectedIndexChanged

    End Sub

    Private Sub cboIden2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden2.GotFocus
    End Sub

    Private Sub cboIden2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden2.KeyDown
        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden2.LostFocus
    End Sub
    Private Sub cboIden2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIden2.SelectedIndexChanged

    End Sub
    Private Sub cboIden3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden3.GotFocus
    End Sub
    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        ' The date pickers follow the same Enter-to-Tab pattern as the combos.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub dtpDatumOd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged

    End Sub
    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub dtpDatumDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged

    End Sub
    Private Sub cboIden3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden3.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboIden4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden4.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboIden5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden5.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboIden6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden6.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboIden7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden7.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboIden8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden8.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboIden9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden9.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboIden3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden3.LostFocus
    End Sub
    Private Sub cboIden4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden4.LostFocus
    End Sub
    Private Sub cboIden5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden5.LostFocus
    End Sub
    Private Sub cboIden6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden6.LostFocus
    End Sub
    Private Sub cboIden7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden7.LostFocus
    End Sub
    Private Sub cboIden8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden8.LostFocus
    End Sub
    Private Sub cboIden9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden9.LostFocus
    End Sub

    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        ' lblPLU returns to "0" in both directions, so an earlier article choice never survives a
        ' toggle. Unchecking enables txtEAN, clears it and focuses it for a new choice. Checking
        ' clears and disables txtEAN and shows the "all articles" caption.
        lblPLU.Text = "0"
        If chkSviArtikli.Checked = False Then
            txtEAN.Enabled = True
            txtEAN.Clear()
            txtEAN.Focus()
            txtEAN.SelectAll()
        Else
            lblNazivArtikla.Text = ml_string(420, "SVI ARTIKLI")
            txtEAN.Clear()

            txtEAN.Enabled = False


        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before postavi_boje, which receives this form with its controls
    ''' already created.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is a shared DevExpress setting, so assigning MsgBoxLocalizer here also
        ' affects DevExpress editors elsewhere in the application.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
