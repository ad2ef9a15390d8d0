' Sums quantity, purchase cost, retail value, discounts, netto and margin per article for a date
' range and shows the result in DataGridView1. btnPrikazi_Click turns each filter on the form into
' a SQL text fragment and splices them into one UNION ALL query over MPR and VPR document lines.
' When one MT value is chosen, the result is first staged in #Temp, stock from dbo.StanjeNaDanNew
' goes into #Temp1, and the two are joined to fill the Stanje column. The article choice travels
' through lblPLU, which holds "0" or a comma-separated ID list set by the EAN box, the FindPLU
' lookup and chkSviArtikli. Load fills the filter combos, whose -1 rows mean no filter, and
' btnIspis prints whatever the grid holds.
Imports SmartOffice
Imports DevExpress.XtraEditors
Public Class frmPregledRobniTRG2

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds every filter as a text fragment first and splices them in afterwards. Each fragment
    ''' is either empty or carries its own leading keyword and spaces, so the order of concatenation
    ''' below decides whether the SQL is valid. Any exception, from building or from the database,
    ''' ends in the Catch, which calls poruka_radim(True, ...) and shows ex.Message.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            poruka_radim(False, "", "")
            ' DoEvents lets the form repaint after poruka_radim before the long query blocks the
            ' UI thread.
            Application.DoEvents()

            Dim i As Integer
            Dim cmdTemp As SqlClient.SqlCommand
            Dim sSelect, tempUvjetPRM, tempUvjetVPR, tempOrderBy, tempMT, tempOdjel, tempAnd2, tempTG1, tempSE0, TmpS1, tmps2 As String

            ' An empty EAN box resets nudIDArtikla. The article filter below reads lblPLU, not
            ' this value, so this reset alone does not widen the result.
            If txtEAN.Text = "" Then
                nudIDArtikla.Value = 0
            End If

            tempMT = ""
            tempAnd2 = ""
            tempOdjel = ""
            tempTG1 = ""
            tmps2 = ""
            TmpS1 = ""
            tempUvjetPRM = ""
            tempUvjetVPR = ""
            tempOrderBy = ""
            tempSE0 = ""
            ' The two checkboxes map to one of four tests on UkKol, the summed quantity. Neither
            ' checked gives no test, minus only gives >= 0, both give > 0, and zero only gives <>
            ' 0. tempUvjetPRM goes inside both halves of the main query. tempUvjetVPR is the same
            ' test written as a WHERE on #Temp and is used only in the MT path.
            If (chkNePrikazujMinus.Checked = False And chkNePrikazujNula.Checked = False) Then
                tempUvjetPRM = ""
                tempUvjetVPR = ""
            ElseIf (chkNePrikazujMinus.Checked = True And chkNePrikazujNula.Checked = False) Then
                tempUvjetPRM = " and y.UkKol >= 0 "
                tempUvjetVPR = " where #Temp.UkKol >= 0 "
            ElseIf (chkNePrikazujMinus.Checked = True And chkNePrikazujNula.Checked = True) Then
                tempUvjetPRM = " and y.UkKol > 0 "
                tempUvjetVPR = " where #Temp.UkKol > 0 "
            ElseIf (chkNePrikazujMinus.Checked = False And chkNePrikazujNula.Checked = True) Then
                tempUvjetPRM = " and y.UkKol <> 0 "
                tempUvjetVPR = " where #Temp.UkKol <> 0 "
            End If

            ' tempOrderBy sorts the direct UNION result and tempSE0 sorts the final #Temp read. If
            ' no radio button is checked, both stay empty and no ORDER BY is sent.
            If rbSortPoSifri.Checked = True Then
                tempOrderBy = " order by prm.sifra "
                tempSE0 = " order by #Temp.sifra "
            ElseIf rbSortPoNazivu.Checked = True Then
                tempOrderBy = " order by prm.NazivArtikla "
                tempSE0 = " order by #Temp.NazivArtikla "
            ElseIf rbSortPoEanu.Checked = True Then
                tempOrderBy = " order by prm.EAN "
                tempSE0 = " order by #Temp.EAN "
            End If

            ' -1 is the value of the added 'SVA MJESTA TROŠKA' row from Load and means no filter.
            ' Any other value restricts both MPRGlava and VPRGlava headers, and further down it
            ' also selects the temp-table path that adds stock.
            If cboMT.SelectedValue = -1 Then
                tempMT = ""
                tempAnd2 = ""
            Else
                tempMT = "and MprGlava.MT=" + cboMT.SelectedValue.ToString + " "
                tempAnd2 = "and VPRGlava.MT=" + cboMT.SelectedValue.ToString + " "
            End If

            ' -1 is the 'SVI ODJELI' row. Any other value becomes the WHERE of the inner query
            ' that joins Artikli, and tempUvjetPRM is appended directly after it.
            If cboOdjeli.SelectedValue = -1 Then
                tempOdjel = ""
            Else
                tempOdjel = " where Artikli.Odjel=" + cboOdjeli.SelectedValue.ToString + " "
            End If

            ' Each identifier combo with a value above 0 adds one IN subquery on
            ' Artikli_Identifikatori for its own group number. The ten blocks chain with AND, so
            ' an article must carry every chosen identifier, and the -1 'SVE ' row adds nothing.
            ' Example: group 1 set to 4 and group 3 set to 9 give two IN clauses, and only
            ' articles tagged with both pass.
            If cboIden1.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=1 AND Artikli_Identifikatori.IdentID = " & cboIden1.SelectedValue & ")"
                End If
            End If
            If cboIden2.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=2 AND Artikli_Identifikatori.IdentID = " & cboIden2.SelectedValue & ")"
                Else
                    tempTG1 = tempTG1 + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=2 AND Artikli_Identifikatori.IdentID = " & cboIden2.SelectedValue & ")"
                End If
            End If
            If cboIden3.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=3 AND Artikli_Identifikatori.IdentID = " & cboIden3.SelectedValue & ")"
                Else
                    tempTG1 = tempTG1 + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=3 AND Artikli_Identifikatori.IdentID = " & cboIden3.SelectedValue & ")"
                End If
            End If
            If cboIden4.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=4 AND Artikli_Identifikatori.IdentID = " & cboIden4.SelectedValue & ")"
                Else
                    tempTG1 = tempTG1 + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=4 AND Artikli_Identifikatori.IdentID = " & cboIden4.SelectedValue & ")"
                End If
            End If
            If cboIden5.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=5 AND Artikli_Identifikatori.IdentID = " & cboIden5.SelectedValue & ")"
                Else
                    tempTG1 = tempTG1 + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=5 AND Artikli_Identifikatori.IdentID = " & cboIden5.SelectedValue & ")"
                End If
            End If
            If cboIden6.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=6 AND Artikli_Identifikatori.IdentID = " & cboIden6.SelectedValue & ")"
                Else
                    tempTG1 = tempTG1 + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=6 AND Artikli_Identifikatori.IdentID = " & cboIden6.SelectedValue & ")"
                End If
            End If
            If cboIden7.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=7 AND Artikli_Identifikatori.IdentID = " & cboIden7.SelectedValue & ")"
                Else
                    tempTG1 = tempTG1 + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=7 AND Artikli_Identifikatori.IdentID = " & cboIden7.SelectedValue & ")"
                End If
            End If

            If cboIden8.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=8 AND Artikli_Identifikatori.IdentID = " & cboIden8.SelectedValue & ")"
                Else
                    tempTG1 = tempTG1 + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=8 AND Artikli_Identifikatori.IdentID = " & cboIden8.SelectedValue & ")"
                End If
            End If
            If cboIden9.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=9 AND Artikli_Identifikatori.IdentID = " & cboIden9.SelectedValue & ")"
                Else
                    tempTG1 = tempTG1 + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=9 AND Artikli_Identifikatori.IdentID = " & cboIden9.SelectedValue & ")"
                End If
            End If

            If cboIden10.SelectedValue > 0 Then
                If tempTG1 = "" Then
                    tempTG1 = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=10 AND Artikli_Identifikatori.IdentID = " & cboIden10.SelectedValue & ")"
                Else
                    tempTG1 = tempTG1 + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=10 AND Artikli_Identifikatori.IdentID = " & cboIden10.SelectedValue & ")"
                End If
            End If
            ' The IN clauses become extra conditions in this join's ON clause after Prm. An
            ' article with several Artikli_Identifikatori rows is repeated by the join. The GROUP
            ' BY over every Prm column that follows tempTG1 folds those copies back into one row.
            If tempTG1 <> "" Then
                tempTG1 = "INNER JOIN Artikli_Identifikatori ON Prm.IDArtikla=Artikli_Identifikatori.IDArtikla " + tempTG1
            End If

            ' With chkSviArtikli unchecked, lblPLU holds one article ID or a comma-separated list,
            ' and "0" adds no filter. Each ID becomes an OR term: tmps2 for MPRStavke and TmpS1
            ' for VPRStavke. Example: lblPLU "5,7" gives tmps2 = " and ( MPRStavke.IDArtikla = 5
            ' or MPRStavke.IDArtikla = 7 ) ".
            If chkSviArtikli.Checked = False Then
                Dim aryMarza(0) As String

                aryMarza = Split(lblPLU.Text, ",")
                If aryMarza.Count > 0 And lblPLU.Text <> "0" Then
                    tmps2 = " and ("
                    TmpS1 = " and ("
                    For i = 0 To aryMarza.Count - 1
                        tmps2 = tmps2 + " MPRStavke.IDArtikla = " + aryMarza(i)
                        TmpS1 = TmpS1 + " VPRStavke.IDArtikla = " + aryMarza(i)
                        ' The last ID closes the parenthesis and every earlier one is followed by
                        ' " or". A one-item list therefore yields "and ( ... = id )".
                        If (i = aryMarza.Count - 1) Then
                            tmps2 = tmps2 + " ) "
                            TmpS1 = TmpS1 + " ) "
                        Else
                            tmps2 = tmps2 + " or"
                            TmpS1 = TmpS1 + " or"
                        End If
                    Next

                Else
                    tmps2 = ""
                    TmpS1 = ""
                End If
            End If

            sSelect = "SELECT Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,isnull(Prm.MarzaKn,0) as MarzaKn,isnull(Prm.MarzaP,0) as MarzaP, isnull(Prm.Netto,0) as Netto, Prm.Brutto,Prm.PopustP, Prm.UkPopust,Prm.MPV,Prm.Popust1,Prm.Popust2, Prm.UkAmb, null as Stanje FROM (Select Y.IDArtikla, Artikli.Sifra, EAN.EAN , Y.NazivArtikla , Y.UkKol, Y.UkNC ,Y.MPV, Y.Popust1, Y.Popust2, Y.Popust1+Y.Popust2 as UkPopust, Y.MPV-Y.Popust1-Y.Popust2 as Brutto, Y.Netto, (Y.Netto  - Y.UkNC) as MarzaKn, case when y.UkNC=0 then 0 else ((Y.Netto-Y.UkNC)/y.UkNC)*100 end as MarzaP, y.UkAmb, case when y.MPV=0 then 0 else ((y.MPV-(Y.MPV-Y.Popust1-Y.Popust2))/y.mpv)*100 end as PopustP FROM (select X.IDArtikla, x.NazivArtikla, sum(X.Kolicina) as UkKol, sum(X.Kolicina*NC) as UkNC, sum(X.Kolicina*X.MPC) as MPV, sum(X.Kolicina*X.MPC * X.PopustS/100) as Popust1, sum (x.kolicina * X.MPC * (1-X.PopustS/100) * (X.PopustG/100)) as Popust2, sum (x.kolicina * X.MPC * (1-X.PopustS/100) * ( 1 - X.PopustG / 100) / (1 + X.Stopa/100)) as Netto, sum(x.Kolicina*x.Ambalaza)as UkAmb " + _
                            "from (select MprStavke.IDArtikla, MprStavke.NazivArtikla , mprstavke.Kolicina, mprstavke.nc, MPRStavke.MPC,MPRStavke.Popust as PopustS, MPRGlava.Popust as PopustG,mprporezi.stopa, MPRStavke.Ambalaza " + _
                            "from MPRGlava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID left join MPRPorezi on ( MPRStavke.ID=MPRPorezi.ID and MPRStavke.BrStavke=MPRPorezi.BrStavke and MPRPorezi.VrstaPoreza=0) where MPRGlava.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") + "' " + tempMT + "" + tmps2 + " ) X  Group by X.IDArtikla, X.NazivArtikla ) Y  LEFT JOIN Artikli on Y.IDArtikla=Artikli.ID  LEFT JOIN EAN on Y.IDArtikla=EAN.IDArtikla and EAN.GlavniEAN=1 " + tempOdjel + tempUvjetPRM + " ) Prm " + tempTG1 + " group by Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,Prm.MPV,Prm.Popust1, Prm.Popust2,Prm.PopustP,Prm.UkPopust,Prm.Brutto,Prm.Netto, Prm.MarzaKn, Prm.MarzaP, Prm.UkAmb " + _
                                    "UNION ALL " + _
                                    "SELECT Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,Prm.MarzaKn,Prm.MarzaP, Prm.Netto,Prm.Brutto,Prm.PopustP, Prm.UkPopust,Prm.MPV,Prm.Popust1,Prm.Popust2, Prm.UkAmb, null as Stanje FROM (Select Y.IDArtikla, Artikli.Sifra, EAN.EAN , Y.NazivArtikla , Y.UkKol, Y.UkNC ,Y.MPV, Y.Popust1, Y.Popust2, Y.Popust1+Y.Popust2 as UkPopust, Y.MPV-Y.Popust1-Y.Popust2 as Brutto, Y.Netto, (Y.Netto  - Y.UkNC) as MarzaKn, case when y.UkNC=0 then 0 else ((Y.Netto-Y.UkNC)/y.UkNC)*100 end as MarzaP, y.UkAmb, case when y.MPV=0 then 0 else ((y.MPV-(Y.MPV-Y.Popust1-Y.Popust2))/y.mpv)*100 end as PopustP FROM (select X.IDArtikla, x.NazivArtikla, sum(X.Kolicina) as UkKol, sum(X.Kolicina*NC) as UkNC, sum(X.Kolicina*X.MPC) as MPV, sum(X.Kolicina*X.MPC * X.PopustS/100) as Popust1, sum (x.kolicina * X.MPC * (1-X.PopustS/100) * (X.PopustG/100)) as Popust2, sum (x.kolicina * X.VPC * (1-X.PopustS/100) * ( 1 - X.PopustG / 100) ) as Netto, sum(x.Kolicina*x.Ambalaza)as UkAmb " + _
                                    "from (select vprStavke.IDArtikla, vprStavke.NazivArtikla , vprStavke.Kolicina, vprStavke.nc,VPRStavke.VPC, vprStavke.MPC, vprStavke.rabat as PopustS, 0 as PopustG, vprstavke.pdvstopa as stopa, vPRStavke.Ambalaza from vPRGlava inner join vPRStavke on vPRGlava.ID=vPRStavke.ID where vPRGlava.DatumZaklj between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") + "' and VPRGlava.Zakljuceno=1 and VPRGlava.Storno=0 " + tempAnd2 + TmpS1 + " ) X  Group by X.IDArtikla, X.NazivArtikla ) Y  LEFT JOIN Artikli on Y.IDArtikla=Artikli.ID  LEFT JOIN EAN on Y.IDArtikla=EAN.IDArtikla and EAN.GlavniEAN=1 " + tempOdjel + tempUvjetPRM + " ) Prm " + tempTG1 + " group by Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,Prm.MPV,Prm.Popust1, Prm.Popust2,Prm.PopustP,Prm.UkPopust,Prm.Brutto,Prm.Netto, Prm.MarzaKn, Prm.MarzaP, Prm.UkAmb" + tempOrderBy
            ' A chosen MT runs three steps on myConnection. First the UNION result is staged in
            ' #Temp. Then #Temp1 is filled from dbo.StanjeNaDanNew as of DatumDo. Finally the two
            ' are joined to add Stanje. CommandTimeout 0 removes the ADO.NET time limit, so a slow
            ' stock calculation is not cut off.
            If cboMT.SelectedValue <> -1 Then

                cmdTemp = New SqlClient.SqlCommand("", myConnection)
                cmdTemp.CommandTimeout = 0

                ' The IF OBJECT_ID drop clears a #Temp left in this session by an earlier run that
                ' threw before the DROP TABLE statements at the end. The column order here matches
                ' the SELECT list of both UNION halves, because INSERT INTO #Temp gives no column
                ' list and maps values by position.
                sSelect = "IF OBJECT_ID('tempdb..#Temp') IS NOT NULL DROP TABLE #Temp CREATE TABLE #Temp ( " & _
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
              "INSERT INTO #Temp " & sSelect
                cmdTemp.CommandText = sSelect
                cmdTemp.ExecuteNonQuery()

                ' #Temp1 must match the result set of dbo.StanjeNaDanNew, because INSERT ... EXEC
                ' maps the procedure's rows by position onto the listed columns. The procedure
                ' receives the chosen MT, DatumDo with its time, and mStanjeArtikala as it stands.
                sSelect = "IF OBJECT_ID('tempdb..#Temp1') IS NOT NULL DROP TABLE #Temp1 CREATE TABLE #Temp1 ( " & _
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
             " Vrsta int,ProsUlNC decimal(18,5)) " & _
             "INSERT INTO #Temp1 (IDArtikla, Saldo,NC,UkUlaz,UkIzlaz,id_inv_U,datum_inv_U,id_inv_T,datum_inv_T,NazivArtikla,Vrsta,ProsUlNC) EXEC dbo.StanjeNaDanNew " & cboMT.SelectedValue & ", '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "','T',0,0," & mStanjeArtikala
                cmdTemp.CommandText = sSelect
                cmdTemp.ExecuteNonQuery()

                ' The RIGHT JOIN keeps every staged article, so an article with no stock row gets
                ' Stanje null. tempUvjetVPR starts with its own where, and tempSE0 sorts by the
                ' staged columns.
                sSelect = "SELECT #Temp.IDArtikla, #Temp.Sifra, #Temp.EAN, #Temp.NazivArtikla, #Temp.UkKol, #Temp.UkNC, #Temp.MarzaKn, #Temp.MarzaP, #Temp.Netto, #Temp.Brutto, #Temp.PopustP, #Temp.UkPopust, #Temp.MPV, #Temp.Popust1, #Temp.Popust2, #Temp.UkAmb, #Temp1.Saldo as Stanje " & _
                      "FROM #Temp1 right join #Temp on #Temp1.IDArtikla=#Temp.IDArtikla " + tempUvjetVPR + tempSE0
                Dim aaa As DataTable = Nothing
                ' SelectResult only sees #Temp and #Temp1 if it runs in the same SQL Server
                ' session as myConnection, since local temp tables are visible only to the session
                ' that created them.
                aaa = SelectResult(sSelect, Nothing, True)
                DataGridView1.DataSource = aaa
                ' The tables are dropped after the grid is bound, because the DataTable already
                ' holds the rows. If anything above throws, these drops are skipped, and the IF
                ' OBJECT_ID checks on the next run clear the tables.
                cmdTemp.CommandText = "DROP TABLE #Temp"
                cmdTemp.ExecuteNonQuery()
                cmdTemp.CommandText = "DROP TABLE #Temp1"
                cmdTemp.ExecuteNonQuery()

            Else
                ' When cboMT holds -1 there is no stock step. Stanje stays the null from the
                ' SELECT list, the quantity test still applies through tempUvjetPRM, and the
                ' result goes straight to the grid.
                DataGridView1.DataSource = SelectResult(sSelect, Nothing, True)
            End If

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5190, "GREŠKA PRI PRIKAZU REALIZACIJE") & vbCrLf & vbCrLf & ex.Message, ml_string(5191, "ROBNI PREGLED REALIZACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills every filter combo from the database. Each list gets an extra row with value -1 that
    ''' btnPrikazi_Click reads as no filter. That row is selected FROM the same table and merged by
    ''' UNION, so it exists only when the table has at least one row, and ORDER BY puts it first.
    ''' </summary>
    Private Sub frmPregledRobniTRG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Defaults the range to the current month: the first day, and the last day at 23:59:59 via
        ' Date.DaysInMonth (for example the 1st to the 30th in a 30-day month). btnPrikazi_Click
        ' formats DatumOd as a bare date and DatumDo with 23:59:59, so both end days count in
        ' full.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = CDate(CStr(DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))) + " 23:59:59")


        cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"

        ' A count of 0 means Odjeli is empty, since the -1 row needs at least one table row. In
        ' that case the combo is disabled and its SelectedValue is never set to -1.
        If cboOdjeli.Items.Count > 0 Then
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True
        Else
            XtraMessageBox.Show(ml_string(3446, "Unesite odjele!"), ml_string(2298, "Pregled realizacije robno"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOdjeli.Enabled = False
        End If

        Dim dtTemp As DataTable = Nothing

        ' Groups 1 to 10 each follow the same steps: load the group's identifiers plus the -1 'SVE
        ' ' row, leave nothing selected, and show the combo only when more than one row came back.
        ' The -1 row comes from the whole Identifikatori table, so a group with no identifiers
        ' returns one row and is hidden. Its label text is then empty, and that is what btnIspis
        ' passes to the report.
        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=1 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden1.DataSource = dtTemp
        cboIden1.DisplayMember = "NazivIdent"
        cboIden1.ValueMember = "IdentID"
        cboIden1.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            ' Requires an IdentifikatoriGrupe row for this group, because Rows(0) on an empty
            ' result throws and Load has no Try around it.
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=1", Nothing, True)
            lblIden1.Text = dt.Rows(0)("NazivGrupe")
            cboIden1.Visible = True
        Else
            lblIden1.Text = ""
            cboIden1.Visible = False
        End If

        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=2 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden2.DataSource = dtTemp
        cboIden2.DisplayMember = "NazivIdent"
        cboIden2.ValueMember = "IdentID"
        cboIden2.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=2", Nothing, True)
            lblIden2.Text = dt.Rows(0)("NazivGrupe")
            cboIden2.Visible = True
        Else
            lblIden2.Text = ""
            cboIden2.Visible = False
        End If


        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=3 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden3.DataSource = dtTemp
        cboIden3.DisplayMember = "NazivIdent"
        cboIden3.ValueMember = "IdentID"
        cboIden3.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=3", Nothing, True)
            lblIden3.Text = dt.Rows(0)("NazivGrupe")
            cboIden3.Visible = True
        Else
            lblIden3.Text = ""
            cboIden3.Visible = False
        End If

        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=4 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden4.DataSource = dtTemp
        cboIden4.DisplayMember = "NazivIdent"
        cboIden4.ValueMember = "IdentID"
        cboIden4.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=4", Nothing, True)
            lblIden4.Text = dt.Rows(0)("NazivGrupe")
            cboIden4.Visible = True
        Else
            lblIden4.Text = ""
            cboIden4.Visible = False
        End If

        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=5 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden5.DataSource = dtTemp
        cboIden5.DisplayMember = "NazivIdent"
        cboIden5.ValueMember = "IdentID"
        cboIden5.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=5", Nothing, True)
            lblIden5.Text = dt.Rows(0)("NazivGrupe")
            cboIden5.Visible = True
        Else
            lblIden5.Text = ""
            cboIden5.Visible = False
        End If

        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=6 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden6.DataSource = dtTemp
        cboIden6.DisplayMember = "NazivIdent"
        cboIden6.ValueMember = "IdentID"
        cboIden6.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=6", Nothing, True)
            lblIden6.Text = dt.Rows(0)("NazivGrupe")
            cboIden6.Visible = True
        Else
            lblIden6.Text = ""
            cboIden6.Visible = False
        End If

        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=7 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden7.DataSource = dtTemp
        cboIden7.DisplayMember = "NazivIdent"
        cboIden7.ValueMember = "IdentID"
        cboIden7.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=7", Nothing, True)
            lblIden7.Text = dt.Rows(0)("NazivGrupe")
            cboIden7.Visible = True
        Else
            lblIden7.Text = ""
            cboIden7.Visible = False
        End If

        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=8 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden8.DataSource = dtTemp
        cboIden8.DisplayMember = "NazivIdent"
        cboIden8.ValueMember = "IdentID"
        cboIden8.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=8", Nothing, True)
            lblIden8.Text = dt.Rows(0)("NazivGrupe")
            cboIden8.Visible = True
        Else
            lblIden8.Text = ""
            cboIden8.Visible = False
        End If

        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=9 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden9.DataSource = dtTemp
        cboIden9.DisplayMember = "NazivIdent"
        cboIden9.ValueMember = "IdentID"
        cboIden9.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=9", Nothing, True)
            lblIden9.Text = dt.Rows(0)("NazivGrupe")
            cboIden9.Visible = True
        Else
            lblIden9.Text = ""
            cboIden9.Visible = False
        End If

        dtTemp = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=10 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden10.DataSource = dtTemp
        cboIden10.DisplayMember = "NazivIdent"
        cboIden10.ValueMember = "IdentID"
        cboIden10.SelectedIndex = -1

        If dtTemp.Rows.Count > 1 Then
            dt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=10", Nothing, True)
            lblIden10.Text = dt.Rows(0)("NazivGrupe")
            cboIden10.Visible = True
        Else
            lblIden10.Text = ""
            cboIden10.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets a new EAN be typed over the previous one.
    ''' </summary>
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter either resolves the typed EAN to one article or, with the box empty, opens
    ''' frmFindPLU1. Both paths first reset lblPLU to "0" and clear the name, so a failed lookup
    ''' leaves lblPLU at "0", which btnPrikazi_Click treats as no article filter.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            chkSviArtikli.Checked = False

            lblPLU.Text = "0"
            lblNazivArtikla.Text = ""

            If Not txtEAN.Text = "" Then

                Dim dt As DataTable = Nothing
                Try
                    ' Quotes are doubled so the typed EAN stays a single SQL string literal. Only
                    ' the first matching EAN row is used.
                    dt = SelectResult("Select * from EAN where EAN='" + txtEAN.Text.Replace("'", "''") + "'", Nothing, True)
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                    Else
                        nudIDArtikla.Value = dt.Rows(0)("IDArtikla")
                        PostaviArtikl(nudIDArtikla.Value)
                        ' lblPLU now holds the single article ID, which btnPrikazi_Click turns
                        ' into a one-item IDArtikla filter.
                        lblPLU.Text = nudIDArtikla.Value

                    End If
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
                End Try

            Else
                ' The code below handles three kinds of result held in lblPLU: a comma-separated
                ' list, an empty string, or one ID.
                lblPLU.Text = frmFindPLU1.FindPLU(9, 96, 999, 0, 999, 999, 999, 999, 999, 999, 999)

                Dim aryMarza(0) As String
                aryMarza = Split(lblPLU.Text, ",")
                ' A list of several IDs stays in lblPLU as a group filter. nudIDArtikla and txtEAN
                ' are not changed, and the name label only shows the group caption.
                If aryMarza.Count > 1 Then
                    lblNazivArtikla.Text = ml_string(3390, "GRUPA ARTIKALA")
                    SendKeys.Send(vbTab)
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub
                    End If
                Else
                    ' An empty result switches back to all articles. Checking chkSviArtikli runs
                    ' its handler, which disables txtEAN and shows the all-articles caption.
                    If lblPLU.Text = "" Then
                        lblPLU.Text = "0"
                        chkSviArtikli.Checked = True
                        nudIDArtikla.Value = 0
                        Exit Sub
                    End If
                    ' The single ID text is converted to the control's numeric value. A value of 0
                    ' ends here without loading an article.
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
    ''' Reads nudIDArtikla.Value rather than its ID parameter, so callers set the control first, as
    ''' both callers here do. An ID with no Artikli row makes Rows(0) throw, and the Catch reports
    ''' it. The EAN shown is the row marked GlavniEAN, or else the first EAN row. An article with no
    ''' EAN rows leaves txtEAN and focus unchanged.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try

            Dim dtArt As DataTable = Nothing
            dtArt = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = dtArt.Rows(0)("Naziv")

            Dim Nasao As Boolean = False
            Dim dtEAN As DataTable = Nothing
            dtEAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dtEAN.Rows.Count > 0 Then
                For i As Integer = 0 To dtEAN.Rows.Count - 1
                    If dtEAN.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = dtEAN.Rows(i)("EAN")
                        Nasao = True
                        ' Tab is sent so focus leaves the EAN box once it holds the article's
                        ' code.
                        SendKeys.Send(vbTab)
                        Exit For
                    Else
                        Nasao = False
                    End If
                Next
                If Nasao = False Then
                    txtEAN.Text = dtEAN.Rows(0)("EAN")
                    SendKeys.Send(vbTab)
                End If
            End If
            dtEAN = Nothing

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Prints whatever the grid is bound to, so the report reflects the last Prikazi run, not the
    ''' current filters. Any error here, including a parameter name the report lacks, ends in the
    ''' Catch, which closes the busy indicator and shows the error.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' This first Try only wraps poruka_radim and DoEvents. An error there is swallowed so the
        ' report is still built.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try
        Try

            Dim rptTemp As New rptPregledRealizacijeRobnoTRG2


            ' The report receives the same DataTable object the grid shows, including Stanje,
            ' which is null unless a single MT was chosen.
            rptTemp.SetDataSource(Me.DataGridView1.DataSource)


            frmCR.CrystalReportViewer1.ReportSource = rptTemp

            rptTemp.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rptTemp.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptTemp.SetParameterValue("mOdjel", ml_string(77, "Odjel:"))
            rptTemp.SetParameterValue("NaslovDokumenta", ml_string(6677, "ROBNO MATERIJALNI PREGLED REALIZACIJE"))
            rptTemp.SetParameterValue("mRB", ml_string(57, "RB"))
            rptTemp.SetParameterValue("mSifra", ml_string(1475, "Šifra"))
            rptTemp.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rptTemp.SetParameterValue("mUkupnaKolicina", ml_string(6702, "Ukupna količina"))
            rptTemp.SetParameterValue("mUkupnaNabava", ml_string(6703, "Ukupna nabava"))

            rptTemp.SetParameterValue("mUkupnaMarza", ml_string(6707, "Ukupna marža"))
            rptTemp.SetParameterValue("mUkupnaMarzaP", ml_string(6708, "Ukupna marža %"))
            rptTemp.SetParameterValue("mNettoPromet", ml_string(6706, "Netto promet"))
            rptTemp.SetParameterValue("mBruttoPromet", ml_string(6705, "Brutto promet"))
            rptTemp.SetParameterValue("mUkupnoPopust", ml_string(6709, "Ukupno popust %"))
            rptTemp.SetParameterValue("mTrenutnoStanje", ml_string(6710, "Trenutno stanje"))
            rptTemp.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))


            rptTemp.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptTemp.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptTemp.SetParameterValue("Tel", mTelefon)
            rptTemp.SetParameterValue("Fax", mFax)
            rptTemp.SetParameterValue("Ziro", mZiro)
            rptTemp.SetParameterValue("MB", mOIB)

            rptTemp.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptTemp.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptTemp.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptTemp.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' Filters go in as the combos' display texts, so the report shows names rather than
            ' IDs.
            rptTemp.SetParameterValue("MT", cboMT.Text)
            rptTemp.SetParameterValue("Odjel", cboOdjeli.Text)

            rptTemp.SetParameterValue("IdenG1", lblIden1.Text)
            rptTemp.SetParameterValue("IdenG2", lblIden2.Text)
            rptTemp.SetParameterValue("IdenG3", lblIden3.Text)
            rptTemp.SetParameterValue("IdenG4", lblIden4.Text)
            rptTemp.SetParameterValue("IdenG5", lblIden5.Text)
            rptTemp.SetParameterValue("IdenG6", lblIden6.Text)
            rptTemp.SetParameterValue("IdenG7", lblIden7.Text)
            rptTemp.SetParameterValue("IdenG8", lblIden8.Text)
            rptTemp.SetParameterValue("IdenG9", lblIden9.Text)
            rptTemp.SetParameterValue("IdenG10", lblIden10.Text)

            rptTemp.SetParameterValue("Iden1", cboIden1.Text)
            rptTemp.SetParameterValue("Iden2", cboIden2.Text)
            rptTemp.SetParameterValue("Iden3", cboIden3.Text)
            rptTemp.SetParameterValue("Iden4", cboIden4.Text)
            rptTemp.SetParameterValue("Iden5", cboIden5.Text)
            rptTemp.SetParameterValue("Iden6", cboIden6.Text)
            rptTemp.SetParameterValue("Iden7", cboIden7.Text)
            rptTemp.SetParameterValue("Iden8", cboIden8.Text)
            rptTemp.SetParameterValue("Iden9", cboIden9.Text)
            rptTemp.SetParameterValue("Iden10", cboIden10.Text)

            ' rptInfo stamps the print with the application's major.minor.build version, the
            ' machine name, the user name and the current time.
            rptTemp.SetParameterValue("rptInfo", ml_string(3339, " JaltaNix Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rptTemp.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rptTemp.SetParameterValue("DatumDo", dtpDatumDo.Value)

            ' frmCR is reached through its default form instance, so each print reuses the same
            ' viewer window with the new ReportSource.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
        End Try
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub


    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    ''' <summary>
    ''' Enter acts like Tab here and in the other KeyDown handlers below, moving focus to the next
    ''' control in tab order.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If (e.KeyCode = Keys.Enter) Then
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
        If (e.KeyCode = Keys.Enter) Then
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
        If (e.KeyCode = Keys.Enter) Then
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
        If (e.KeyCode = Keys.Enter) Then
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
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged

    End Sub


    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged

    End Sub



    Private Sub cboIden3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden3.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden4.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden5.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden6.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden7.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden8.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden9.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Every toggle resets lblPLU to "0", dropping any single or group article choice. Unchecking
    ''' clears txtEAN, enables it and focuses it for a new EAN. Checking shows the all-articles
    ''' caption and disables the box.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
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
    ''' InitializeComponent runs first so the designer-made controls exist before postavi_boje(Me)
    ''' is handed the form. Localizer.Active is a shared DevExpress setting, so assigning
    ''' MsgBoxLocalizer here changes XtraEditors texts for the whole application, not only this
    ''' form.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        Me.BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
