' Computes per-article sales totals for a date range from MPRGlava and MPRStavke rows: quantity,
' purchase value, retail value, item and document discounts, gross, net and margin. It can print
' those totals as a Crystal report and turn the period's sales into a consignment return document
' in PovratG and PovratS. The load handler fills the cost-centre, department and ten
' identifier-group combo boxes, each offering a -1 row that means no filter. btnPrikazi_Click
' turns the current selections into SQL fragments and binds the resulting DataTable to
' DataGridView1. The article choice lives in lblPLU as comma-separated article IDs, with "0"
' meaning all articles, and is set by the EAN box, the search dialog and chkSviArtikli. Printing
' reads whatever table the grid last received, and the consignment return re-runs the display with
' filters reset before writing a header and its lines in one transaction.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors


Public Class frmPregledRobniTRG

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one SELECT from string fragments, each left empty when its filter is off, runs it
    ''' through SelectResult and binds the result to the grid. The fragments depend on their leading
    ''' keywords. FilterMt and FilterMprStavke start with "and" and extend the inner WHERE on the
    ''' date range. FilterOdjel opens the WHERE of the middle query and KolicinaFilter continues it.
    ''' FilterStavke is a JOIN placed after the derived table Prm.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            ' poruka_radim is called with False before the work and with True both at the end of
            ' the Try and in the Catch, so the pair is closed whichever way the query ends.
            ' DoEvents lets the form repaint before the blocking query.
            poruka_radim(False, "", "")
            Application.DoEvents()
            Dim FilterOdjel, FilterMt, StringQuery, FilterMprStavke, FilterStavke, SortMode, KolicinaFilter As String
            ' A blank EAN box clears the stored article ID. The query itself takes the article
            ' choice from lblPLU, not from nudIDArtikla.
            If Me.txtEAN.Text = "" Then
                nudIDArtikla.Value = 0
            End If
            FilterMt = "" : FilterOdjel = "" : FilterStavke = "" : FilterMprStavke = "" : KolicinaFilter = "" : SortMode = ""
            ' Maps the two check boxes to a condition on the summed quantity UkKol. With article
            ' totals -2, 0 and 5, "no minus" alone keeps 0 and 5, both boxes keep 5, "no zero"
            ' alone keeps -2 and 5, and neither keeps all three.
            If chkNePrikazujMinus.Checked = False And chkNePrikazujNula.Checked = False Then
                KolicinaFilter = ""
            ElseIf chkNePrikazujMinus.Checked = True And chkNePrikazujNula.Checked = False Then
                KolicinaFilter = " and y.UkKol >= 0 "
            ElseIf chkNePrikazujMinus.Checked = True And chkNePrikazujNula.Checked = True Then
                KolicinaFilter = " and y.UkKol > 0 "
            ElseIf chkNePrikazujMinus.Checked = False And chkNePrikazujNula.Checked = True Then
                KolicinaFilter = " and y.UkKol <> 0 "
            End If

            ' If none of the three radio buttons is checked, SortMode stays empty and the rows
            ' come back with no ORDER BY.
            If rbSortPoSifri.Checked = True Then
                SortMode = " order by prm.sifra "
            ElseIf rbSortPoNazivu.Checked = True Then
                SortMode = " order by prm.NazivArtikla "
            ElseIf rbSortPoEanu.Checked = True Then
                SortMode = " order by prm.EAN "
            End If
            ' -1 is the 'all cost centres' row added by the UNION in the load handler. Any other
            ' value restricts the document headers to that cost centre.
            If cboMT.SelectedValue = -1 Then
                FilterMt = ""
            Else
                FilterMt = "and MprGlava.MT=" + cboMT.SelectedValue.ToString + " "
            End If
            If cboOdjeli.SelectedValue = -1 Then
                FilterOdjel = ""
            Else
                FilterOdjel = " where Artikli.Odjel=" + cboOdjeli.SelectedValue.ToString + " "
            End If
            ' KolicinaFilter starts with "and", so it needs a WHERE in front of it. With no
            ' department chosen it would otherwise land straight after the LEFT JOIN EAN ... ON
            ' clause. There it would become part of that join condition, which keeps every row
            ' instead of filtering them.
            If FilterOdjel = "" And KolicinaFilter <> "" Then
                FilterOdjel = " where 1=1 "
            End If
            ' Each identifier combo with a positive value adds an IN subquery for its own group
            ' (IDGrupe 1 to 10). The conditions are joined with AND, so choosing identifiers in
            ' groups 1 and 3 keeps only articles that carry both. The 'SVE' row (-1) adds nothing.
            If cboIden1.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=1 AND Artikli_Identifikatori.IdentID = " & cboIden1.SelectedValue & ")"
                End If
            End If
            If cboIden2.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=2 AND Artikli_Identifikatori.IdentID = " & cboIden2.SelectedValue & ")"
                Else
                    FilterStavke = FilterStavke + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=2 AND Artikli_Identifikatori.IdentID = " & cboIden2.SelectedValue & ")"
                End If
            End If
            If cboIden3.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=3 AND Artikli_Identifikatori.IdentID = " & cboIden3.SelectedValue & ")"
                Else
                    FilterStavke = FilterStavke + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=3 AND Artikli_Identifikatori.IdentID = " & cboIden3.SelectedValue & ")"
                End If
            End If
            If cboIden4.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=4 AND Artikli_Identifikatori.IdentID = " & cboIden4.SelectedValue & ")"
                Else
                    FilterStavke = FilterStavke + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=4 AND Artikli_Identifikatori.IdentID = " & cboIden4.SelectedValue & ")"
                End If
            End If
            If cboIden5.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=5 AND Artikli_Identifikatori.IdentID = " & cboIden5.SelectedValue & ")"
                Else
                    FilterStavke = FilterStavke + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=5 AND Artikli_Identifikatori.IdentID = " & cboIden5.SelectedValue & ")"
                End If
            End If

            If cboIden6.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=6 AND Artikli_Identifikatori.IdentID = " & cboIden6.SelectedValue & ")"
                Else
                    FilterStavke = FilterStavke + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=6 AND Artikli_Identifikatori.IdentID = " & cboIden6.SelectedValue & ")"
                End If
            End If
            If cboIden7.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=7 AND Artikli_Identifikatori.IdentID = " & cboIden7.SelectedValue & ")"
                Else
                    FilterStavke = FilterStavke + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=7 AND Artikli_Identifikatori.IdentID = " & cboIden7.SelectedValue & ")"
                End If
            End If
            If cboIden8.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=8 AND Artikli_Identifikatori.IdentID = " & cboIden8.SelectedValue & ")"
                Else
                    FilterStavke = FilterStavke + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=8 AND Artikli_Identifikatori.IdentID = " & cboIden8.SelectedValue & ")"
                End If
            End If
            If cboIden9.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=9 AND Artikli_Identifikatori.IdentID = " & cboIden9.SelectedValue & ")"
                Else
                    FilterStavke = FilterStavke + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=9 AND Artikli_Identifikatori.IdentID = " & cboIden9.SelectedValue & ")"
                End If
            End If

            If cboIden10.SelectedValue > 0 Then
                If FilterStavke = "" Then
                    FilterStavke = " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=10 AND Artikli_Identifikatori.IdentID = " & cboIden10.SelectedValue & ")"
                Else
                    FilterStavke = FilterStavke + " and Prm.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" + " where Artikli_Identifikatori.IDGrupe=10 AND Artikli_Identifikatori.IdentID = " & cboIden10.SelectedValue & ")"
                End If
            End If
            ' The accumulated conditions start with "and", so prefixing the join makes them part
            ' of its ON clause. An article is joined once for each identifier row it has in any
            ' group. The outer GROUP BY over every Prm column then folds those identical copies
            ' back into one row per article.
            If FilterStavke <> "" Then
                FilterStavke = "INNER JOIN Artikli_Identifikatori ON Prm.IDArtikla=Artikli_Identifikatori.IDArtikla " + FilterStavke
            End If

            ' With 'all articles' unchecked, lblPLU holds the chosen article IDs as
            ' comma-separated text. For example "5,7" becomes " and ( MPRStavke.IDArtikla = 5 or
            ' MPRStavke.IDArtikla = 7 ) ", appended to the inner WHERE. Split returns at least one
            ' element, so the test that decides is lblPLU.Text <> "0", where "0" means no article
            ' restriction.
            If chkSviArtikli.Checked = False Then
                Dim PLUs(0) As String
                PLUs = Split(Me.lblPLU.Text, ",")
                If PLUs.Count > 0 And lblPLU.Text <> "0" Then
                    FilterMprStavke = " and ("
                    For i As Integer = 0 To PLUs.Count - 1 Step 1
                        FilterMprStavke = FilterMprStavke & " MPRStavke.IDArtikla = " & PLUs(i)
                        If i = PLUs.Count - 1 Then
                            FilterMprStavke = FilterMprStavke & " ) "
                        Else
                            FilterMprStavke = FilterMprStavke & " or"
                        End If
                    Next
                Else
                    FilterMprStavke = ""
                End If
            End If

            ' X reads every document line in the date range with its header discount and its
            ' VrstaPoreza=0 tax rate, grouped per article ID and line name. Y adds the code, the
            ' main EAN and derived columns, and Prm is then filtered by identifiers and sorted.
            ' Because the grouping includes NazivArtikla, an article sold under two names yields
            ' two rows. Example: 2 pieces at MPC 10, NC 6, item discount 10, header discount 5 and
            ' rate 25 give MPV 20, Popust1 2, Popust2 0.9, Brutto 17.1, Netto 13.68 and MarzaKn
            ' 1.68.
            StringQuery = "SELECT Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,Prm.MPV,Prm.Popust1,Prm.Popust2,Prm.UkPopust,Prm.Brutto, Prm.Netto, Prm.MarzaKn, Prm.UkAmb " + _
            "FROM (" + _
             "Select Y.IDArtikla, Artikli.Sifra, EAN.EAN , Y.NazivArtikla , Y.UkKol, Y.UkNC ,Y.MPV, Y.Popust1, Y.Popust2, Y.Popust1+Y.Popust2 as UkPopust, Y.MPV-Y.Popust1-Y.Popust2 as Brutto, Y.Netto , (Y.Netto  - Y.UkNC) as MarzaKn, y.UkAmb " + _
            "FROM (" + _
                "select X.IDArtikla, x.NazivArtikla, sum(X.Kolicina) as UkKol, sum(X.Kolicina*NC) as UkNC, sum(X.Kolicina*X.MPC) as MPV, sum(X.Kolicina*X.MPC * X.PopustS/100) as Popust1 , sum (x.kolicina * X.MPC * (1-X.PopustS/100) * (X.PopustG/100)) as Popust2, sum (x.kolicina * X.MPC * (1-X.PopustS/100) * ( 1 - X.PopustG / 100) / (1 + X.Stopa/100)) as Netto, sum(x.Kolicina*x.Ambalaza)as UkAmb from (select MprStavke.IDArtikla, MprStavke.NazivArtikla , mprstavke.Kolicina, mprstavke.nc, MPRStavke.MPC," + _
                "MPRStavke.Popust as PopustS, MPRGlava.Popust as PopustG,mprporezi.stopa, MPRStavke.Ambalaza from MPRGlava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID left join MPRPorezi on ( MPRStavke.ID=MPRPorezi.ID and MPRStavke.BrStavke=MPRPorezi.BrStavke and MPRPorezi.VrstaPoreza=0 )where MPRGlava.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") + "' " + FilterMt + FilterMprStavke + ") X Group by X.IDArtikla, X.NazivArtikla ) Y " + _
                "LEFT JOIN Artikli on Y.IDArtikla=Artikli.ID " + _
                "LEFT JOIN EAN on Y.IDArtikla=EAN.IDArtikla  and EAN.GlavniEAN=1 " + FilterOdjel + KolicinaFilter + ") Prm " + FilterStavke + _
            "group by Prm.IDArtikla,Prm.Sifra,Prm.EAN,Prm.NazivArtikla,Prm.UkKol,Prm.UkNC,Prm.MPV,Prm.Popust1, Prm.Popust2,Prm.UkPopust,Prm.Brutto,Prm.Netto, Prm.MarzaKn, Prm.UkAmb" + SortMode

            ' The grid receives the DataTable itself, and btnIspis_Click passes
            ' DataGridView1.DataSource straight to the report. Printing therefore shows the last
            ' displayed result, whatever the controls show now.
            Dim TablePregledRealizacijeRobno As DataTable = Nothing
            TablePregledRealizacijeRobno = SelectResult(StringQuery, Nothing, True)

            DataGridView1.DataSource = TablePregledRealizacijeRobno


            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5190, "GREŠKA PRI PRIKAZU REALIZACIJE") & vbCrLf & vbCrLf & ex.Message, ml_string(5191, "ROBNI PREGLED REALIZACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Fills every filter control from the database. Each lookup appends a -1 row through a UNION
    ''' over the same table, so the -1 row exists only when that table has at least one row. An
    ''' empty Odjeli table therefore leaves the department combo with no items at all, which the
    ''' check below reports.
    ''' </summary>
    Private Sub frmPregledRobniTRG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only active cost centres are listed. The ORDER BY on MT puts the -1 'all' row ahead of
        ' any non-negative ID.
        Dim TableMt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = TableMt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default period is the current month. The end value is the last day joined with the
        ' text " 23:59:59" and converted back to a date, so for a 30-day month it is day 30 at
        ' 23:59:59.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month)) & " 23:59:59"

        Dim TableOdjeli As DataTable = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli order by ID", Nothing, True)
        Me.cboOdjeli.DataSource = TableOdjeli
        Me.cboOdjeli.DisplayMember = "Naziv"
        Me.cboOdjeli.ValueMember = "ID"
        If Me.cboOdjeli.Items.Count > 0 Then
            ' Starts on the 'all departments' row, so no department filter applies until the user
            ' picks one.
            Me.cboOdjeli.SelectedValue = -1
            Me.cboOdjeli.Enabled = True
        Else
            XtraMessageBox.Show(ml_string(3446, "Unesite odjele!"), ml_string(2298, "Pregled realizacije robno"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.cboOdjeli.Enabled = False
        End If
        Dim Table As DataTable = Nothing
        ' Identifier groups 1 to 10 are loaded the same way. SelectedIndex -1 leaves each combo
        ' without a selection, so no identifier is chosen until the user picks one. Rows.Count > 1
        ' means the group has at least one identifier besides the 'SVE' row, and only then is the
        ' combo shown with its label set to the group's name. Setting the label assumes
        ' IdentifikatoriGrupe has a row for that group. Hidden groups get an empty label, which is
        ' also what the report receives.
        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=1 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden1.DataSource = Table
        cboIden1.DisplayMember = "NazivIdent"
        cboIden1.ValueMember = "IdentID"
        cboIden1.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            ' TableMt is reused here only to read the group name.
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=1", Nothing, True)
            lblIden1.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden1.Visible = True
        Else
            lblIden1.Text = ""
            cboIden1.Visible = False
        End If

        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=2 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden2.DataSource = Table
        cboIden2.DisplayMember = "NazivIdent"
        cboIden2.ValueMember = "IdentID"
        cboIden2.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=2", Nothing, True)
            lblIden2.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden2.Visible = True
        Else
            lblIden2.Text = ""
            cboIden2.Visible = False
        End If

        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=3 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden3.DataSource = Table
        cboIden3.DisplayMember = "NazivIdent"
        cboIden3.ValueMember = "IdentID"
        cboIden3.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=3", Nothing, True)
            lblIden3.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden3.Visible = True
        Else
            lblIden3.Text = ""
            cboIden3.Visible = False
        End If

        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=4 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden4.DataSource = Table
        cboIden4.DisplayMember = "NazivIdent"
        cboIden4.ValueMember = "IdentID"
        cboIden4.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=4", Nothing, True)
            lblIden4.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden4.Visible = True
        Else
            lblIden4.Text = ""
            cboIden4.Visible = False
        End If

        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=5 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden5.DataSource = Table
        cboIden5.DisplayMember = "NazivIdent"
        cboIden5.ValueMember = "IdentID"
        cboIden5.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=5", Nothing, True)
            lblIden5.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden5.Visible = True
        Else
            lblIden5.Text = ""
            cboIden5.Visible = False
        End If

        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=6 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden6.DataSource = Table
        cboIden6.DisplayMember = "NazivIdent"
        cboIden6.ValueMember = "IdentID"
        cboIden6.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=6", Nothing, True)
            lblIden6.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden6.Visible = True
        Else
            lblIden6.Text = ""
            cboIden6.Visible = False
        End If

        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=7 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden7.DataSource = Table
        cboIden7.DisplayMember = "NazivIdent"
        cboIden7.ValueMember = "IdentID"
        cboIden7.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=7", Nothing, True)
            lblIden7.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden7.Visible = True
        Else
            lblIden7.Text = ""
            cboIden7.Visible = False
        End If

        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=8 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden8.DataSource = Table
        cboIden8.DisplayMember = "NazivIdent"
        cboIden8.ValueMember = "IdentID"
        cboIden8.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=8", Nothing, True)
            lblIden8.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden8.Visible = True
        Else
            lblIden8.Text = ""
            cboIden8.Visible = False
        End If

        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=9 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden9.DataSource = Table
        cboIden9.DisplayMember = "NazivIdent"
        cboIden9.ValueMember = "IdentID"
        cboIden9.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=9", Nothing, True)
            lblIden9.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden9.Visible = True
        Else
            lblIden9.Text = ""
            cboIden9.Visible = False
        End If


        Table = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=10 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID", Nothing, True)
        cboIden10.DataSource = Table
        cboIden10.DisplayMember = "NazivIdent"
        cboIden10.ValueMember = "IdentID"
        cboIden10.SelectedIndex = -1
        If Table.Rows.Count > 1 Then
            TableMt = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=10", Nothing, True)
            lblIden10.Text = TableMt.Rows(0)("NazivGrupe")
            cboIden10.Visible = True
        Else
            lblIden10.Text = ""
            cboIden10.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a newly typed or scanned EAN replace the previous
    ''' one.
    ''' </summary>
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        Me.txtEAN.SelectAll()
    End Sub


    ''' <summary>
    ''' Enter in the EAN box resolves the article choice. When the box has text, the code is looked
    ''' up in EAN with single quotes doubled for the SQL literal. An unknown code shows a message
    ''' and leaves lblPLU at "0", so the next display covers all articles. When the box is empty,
    ''' the search dialog opens and its result is written to lblPLU.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            chkSviArtikli.Checked = False
            lblPLU.Text = "0"
            lblNazivArtikla.Text = ""
            If Not Me.txtEAN.Text = "" Then
                Try
                    Dim TableProba As DataTable = SelectResult("Select * from EAN where EAN='" + Replace(Me.txtEAN.Text, "'", "''") + "'", Nothing, True)
                    If TableProba.Rows.Count = 0 Then
                        TableProba = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    ' The first matching EAN row decides the article. If anything in this block
                    ' throws, the Catch shows the error and lblPLU keeps the "0" set above.
                    Me.nudIDArtikla.Value = TableProba.Rows(0)("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)
                    lblPLU.Text = nudIDArtikla.Value

                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
                End Try
            Else
                ' The dialog's result is handled as text: several comma-separated IDs, one ID, or
                ' an empty string.
                lblPLU.Text = frmFindPLU1.FindPLU(9, 96, 999, 0, 999, 999, 999, 999, 999, 999, 999)

                Dim PLUs(0) As String
                PLUs = Split(lblPLU.Text, ",")
                ' Several IDs form a group: the name label says so and lblPLU keeps the whole
                ' list, which btnPrikazi_Click turns into an OR condition. Tab then moves focus
                ' on.
                If PLUs.Count > 1 Then
                    lblNazivArtikla.Text = ml_string(3390, "GRUPA ARTIKALA")
                    SendKeys.Send(vbTab)
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub
                    End If
                Else
                    ' An empty result falls back to all articles. Checking chkSviArtikli runs its
                    ' handler, which also clears and disables the EAN box.
                    If lblPLU.Text = "" Then
                        lblPLU.Text = "0"
                        chkSviArtikli.Checked = True
                        Me.nudIDArtikla.Value = 0
                        Exit Sub
                    Else
                        ' A single ID is shown through PostaviArtikl. An ID of 0 stops here with
                        ' lblPLU holding "0".
                        Me.nudIDArtikla.Value = lblPLU.Text
                        If nudIDArtikla.Value = 0 Then Exit Sub
                        PostaviArtikl(nudIDArtikla.Value)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the article held in nudIDArtikla.Value: its name from Artikli and, in the EAN box, the
    ''' EAN flagged GlavniEAN, or the first EAN row when none is flagged. Both queries read
    ''' nudIDArtikla.Value, so callers set it to the article before calling. A missing Artikli row
    ''' makes Rows(0) throw, which the Catch reports. Tab is sent only when the article has at least
    ''' one EAN.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try
            Dim TableArtikal As DataTable = SelectResult("Select * From Artikli where ID=" & Me.nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = TableArtikal.Rows(0)("Naziv")
            Dim Postavljen As Boolean = False
            Dim tableEAN As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If tableEAN.Rows.Count > 0 Then
                For i As Integer = 0 To tableEAN.Rows.Count - 1 Step 1
                    ' The first row flagged as main wins and the loop stops there. Postavljen
                    ' stays False only when no row is flagged.
                    If tableEAN.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = tableEAN.Rows(i)("EAN")
                        Postavljen = True
                        Exit For
                    Else
                        Postavljen = False
                    End If
                Next
                If Postavljen = False Then
                    txtEAN.Text = tableEAN.Rows(0)("EAN")
                End If
                SendKeys.Send(vbTab)
            End If
            tableEAN = Nothing
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
        End Try

    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub

    ''' <summary>
    ''' Binds the grid's current DataTable to the report and fills its caption parameters with
    ''' translated labels, the company details and the active filter texts. It then shows the report
    ''' maximized in frmCR. Nothing is queried again, so the report shows what the last display
    ''' returned.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' The wait message is shown in its own Try, so a failure there does not stop the report.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        ' Any error while building or showing the report clears the wait message and is shown to
        ' the user.
        Try
            Dim myPregledRealizacijeRobnoTRG As New rptPregledRealizacijeRobnoTRG()
            myPregledRealizacijeRobnoTRG.SetDataSource(DataGridView1.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = myPregledRealizacijeRobnoTRG

            myPregledRealizacijeRobnoTRG.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mOdjel", ml_string(77, "Odjel:"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("NaslovDokumenta", ml_string(6677, "ROBNO MATERIJALNI PREGLED REALIZACIJE"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mRB", ml_string(57, "RB"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mSifra", ml_string(1475, "Šifra"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mUkupnaKolicina", ml_string(6702, "Ukupna količina"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mUkupnaNabava", ml_string(6703, "Ukupna nabava"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mMPvrijednost", ml_string(6704, "Malopr. vrijednost"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mPopustStavaka", ml_string(2156, "Popust stavaka"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mPopustRacuna", ml_string(2157, "Popust računa"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mUkupanPopust", ml_string(6529, "Ukupan popust"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mBruttoPromet", ml_string(6705, "Brutto promet"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mNettoPromet", ml_string(6706, "Netto promet"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mUkupnaMarza", ml_string(6707, "Ukupna marža"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))
            ' The company details are read from variables declared outside this form.
            myPregledRealizacijeRobnoTRG.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            myPregledRealizacijeRobnoTRG.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Tel", mTelefon)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Fax", mFax)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Ziro", mZiro)
            myPregledRealizacijeRobnoTRG.SetParameterValue("MB", mOIB)
            myPregledRealizacijeRobnoTRG.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mFax", ml_string(23, "Fax:"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            myPregledRealizacijeRobnoTRG.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' The report receives the texts of the filter controls as they stand now. The header
            ' therefore describes the selections in force when printing, which may differ from
            ' those of the last display.
            myPregledRealizacijeRobnoTRG.SetParameterValue("MT", cboMT.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Odjel", cboOdjeli.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG1", lblIden1.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG2", lblIden2.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG3", lblIden3.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG4", lblIden4.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG5", lblIden5.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG6", lblIden6.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG7", lblIden7.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG8", lblIden8.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG9", lblIden9.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("IdenG10", lblIden10.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden1", cboIden1.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden2", cboIden2.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden3", cboIden3.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden4", cboIden4.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden5", cboIden5.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden6", cboIden6.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden7", cboIden7.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden8", cboIden8.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden9", cboIden9.Text)
            myPregledRealizacijeRobnoTRG.SetParameterValue("Iden10", cboIden10.Text)

            ' rptInfo joins the major, minor and build parts of the application version with the
            ' computer name, the current user name and the print time.
            myPregledRealizacijeRobnoTRG.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            myPregledRealizacijeRobnoTRG.SetParameterValue("DatumOd", dtpDatumOd.Value)
            myPregledRealizacijeRobnoTRG.SetParameterValue("DatumDo", dtpDatumDo.Value)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a consignment sales return for one cost centre and the chosen period. The order is
    ''' permission, the two period checks, a confirmation, a concrete cost centre, then a fresh
    ''' display with the department, identifier and EAN selections reset. After that come a partner
    ''' pick and finally KonsignacijskiPovrat, which needs the refreshed grid to be non-empty.
    ''' </summary>
    Private Sub btnKreirajOdjavuKonsignacije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKreirajOdjavuKonsignacije.Click
        If Not DozvolaOK(319, gUserID, True) Then
            Exit Sub
        End If
        Dim Partner As Long
        Dim OdjavaKonsPostoji As Boolean = False
        Dim dt As DataTable
        ' A period counts as already returned when an existing return for this cost centre overlaps
        ' the chosen dates.
        dt = SelectResult(" Select * from PovratG where MT =" & cboMT.SelectedValue & " and PeriodOdjaveProdajeOd <= '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PeriodOdjaveProdajeDo >= '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "'", Nothing, True)
        ' Example: an existing return for days 1 to 31 of one month overlaps a chosen range from
        ' day 15 of that month to day 10 of the next. Its start is not after the chosen end and
        ' its end is not before the chosen start, so creation is refused.
        If dt.Rows.Count > 0 Then
            XtraMessageBox.Show(ml_string(5192, "ZA ODABRANI PERIOD VEĆ JE KREIRANA ODJAVA KONSIGNACIJSKE PRODAJE."), ml_string(5193, "ODJAVA KONSIGNACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' A second test refuses the period when an existing return for the cost centre ends
        ' between the chosen start and end dates.
        dt = SelectResult(" Select * from PovratG where MT =" & cboMT.SelectedValue & " and PeriodOdjaveProdajeDo between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd") & "'", Nothing, True)
        If dt.Rows.Count > 0 Then
            XtraMessageBox.Show(ml_string(5192, "ZA ODABRANI PERIOD VEĆ JE KREIRANA ODJAVA KONSIGNACIJSKE PRODAJE."), ml_string(5193, "ODJAVA KONSIGNACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?") & vbCrLf & vbCrLf & ml_string(4926, "ODJAVA KONSIGNACIJSKE PRODAJE"), ml_string(5193, "ODJAVA KONSIGNACIJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' -1 is the 'all cost centres' row, and a return needs one concrete cost centre.
        If cboMT.SelectedValue = -1 Then
            XtraMessageBox.Show(ml_string(5194, "ODABERITE MJESTO TROŠKA!"), ml_string(5193, "ODJAVA KONSIGNACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Setting the combos to -1 selects their 'all' rows, and btnPrikazi_Click below rebuilds
        ' the grid with those selections. KonsignacijskiPovrat then uses the grid's row count to
        ' check that the period has sales.
        Me.cboOdjeli.SelectedValue = -1
        cboIden1.SelectedValue = -1
        cboIden2.SelectedValue = -1
        cboIden3.SelectedValue = -1
        cboIden4.SelectedValue = -1
        cboIden5.SelectedValue = -1
        cboIden6.SelectedValue = -1
        cboIden7.SelectedValue = -1
        cboIden8.SelectedValue = -1
        cboIden9.SelectedValue = -1
        cboIden10.SelectedValue = -1
        txtEAN.Clear()
        nudIDArtikla.Value = 0
        lblNazivArtikla.Text = ml_string(420, "SVI ARTIKLI")
        btnPrikazi_Click(sender, e)
        Partner = 0
        ' FindPartner is given the cost centre. A result of 0 is treated as no partner chosen.
        Partner = frmFindKupac.FindPartner(CLng(cboMT.SelectedValue), False, True, False, True)
        If Partner = 0 Then
            Poruka(ml_string(5195, "ODABERITE PARTNERA !"))
            Application.DoEvents()
            Exit Sub
        End If
        ' The message follows KonsignacijskiPovrat's Boolean result. A period with no rows in its
        ' temporary sales table also returns True, so it reports success without a document.
        If Not KonsignacijskiPovrat(Partner) Then
            XtraMessageBox.Show(ml_string(5196, "ODJAVA KONSIGNACIJE NIJE KREIRANA."), ml_string(5193, "ODJAVA KONSIGNACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            XtraMessageBox.Show(ml_string(5197, "ODJAVA KONSIGNACIJE USPJEŠNO KREIRANA."), ml_string(5193, "ODJAVA KONSIGNACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub

    ''' <summary>
    ''' Writes one PovratG header and one PovratS line per article. It first builds two session
    ''' temporary tables on myConnection: #TempOdjava with each article's summed quantity and
    ''' packaging in the period, and #TempOdjava1 with prices from dbo.ZadnjeKalkulacijeTRGNew.
    ''' Their join gives the lines. Only the inserts run inside the transaction. An exception rolls
    ''' back and returns False, and the Finally drops whichever temporary tables still exist.
    ''' </summary>
    Private Function KonsignacijskiPovrat(ByVal Partner As Long) As Boolean
        If DataGridView1.RowCount = 0 Then
            Poruka(ml_string(5198, "NEMA ARTIKALA ZA ODJAVU KONSIGNACIJE"))
            Application.DoEvents()
            Return False
        End If


        ' The document number's year and Godina come from the start date, so a period crossing a
        ' year end is refused.
        If Not dtpDatumOd.Value.Year = dtpDatumDo.Value.Year Then
            XtraMessageBox.Show(ml_string(5199, "ODJAVA KONSIGNACIJE SE KREIRA ISKLJUČIVO UNUTAR ISTE GODINE!"), ml_string(5193, "ODJAVA KONSIGNACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.dtpDatumDo.Focus()
            Return False
        End If

        Dim MaxBr As Long
        Dim NoviText As String = ""

        Dim TableOdjava As DataTable
        Dim IDGlave As Long = 0
        Dim tr As SqlClient.SqlTransaction = Nothing
        Dim myCommand As New SqlCommand("", myConnection)
        ' CommandTimeout 0 lets these commands run with no time limit.
        myCommand.CommandTimeout = 0
        Try

            ' Numbers run per VrstaSkladista 'K', cost centre and year. With 7 as the highest
            ' existing number the new one is 8, and with none (Max gives NULL) it is 1.
            TableOdjava = SelectResult("Select Max(BrojPovrata) as Br from PovratG where VrstaSkladista='K' and MT=" & cboMT.SelectedValue & " And Godina = " & dtpDatumOd.Value.Year, Nothing, True)
            If IsDBNull(TableOdjava.Rows(0)("Br")) Then MaxBr = 1 Else MaxBr = TableOdjava.Rows(0)("Br") + 1

            ' Sums quantity and quantity times Ambalaza per article for the cost centre and
            ' period, regardless of the grid's filters. The WHERE on EAN.GlavniEAN=1 comes after
            ' the LEFT JOIN, so articles with no main EAN are left out.
            NoviText = "CREATE TABLE #TempOdjava (  IDArtikla bigint, EAN nvarchar(80),  UkKol numeric(18,3), UkAmb numeric(18,2)) " + _
                        "INSERT INTO #TempOdjava  " + _
                        "SELECT Prm.IDArtikla,Prm.EAN,Prm.UkKol,Prm.UkAmb " + _
                        " FROM  ( Select Y.IDArtikla,EAN.EAN,Y.UkKol,y.UkAmb " + _
                        " FROM  (select X.IDArtikla,sum(X.Kolicina) as UkKol,sum(x.Kolicina*x.Ambalaza)as UkAmb " + _
                        " from  (select MprStavke.IDArtikla, mprstavke.Kolicina, MPRStavke.Ambalaza " + _
                        " from MPRGlava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " + _
                        " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MPRGlava.MT=" & cboMT.SelectedValue & ") X " + _
                        " Group by X.IDArtikla) Y " + _
                        " LEFT JOIN Artikli on Y.IDArtikla=Artikli.ID " + _
                        " LEFT JOIN EAN on Y.IDArtikla=EAN.IDArtikla " + _
                        " where EAN.GlavniEAN=1) Prm Order by Prm.IDArtikla"

            myCommand.CommandText = NoviText
            myCommand.ExecuteNonQuery()
            ' #-tables are visible only to the session that created them, so this read needs
            ' SelectResult to run on the same myConnection.
            TableOdjava = SelectResult("Select * from #TempOdjava", Nothing, True)
            ' With no sales in the period the function returns True without writing anything, and
            ' the Finally still drops the temporary table.
            If TableOdjava.Rows.Count = 0 Then
                Return True
            End If

            ' INSERT ... EXEC maps the procedure's result columns by position, so its result set
            ' must have these eight columns in this order. The procedure receives the cost centre
            ' and the end of the period.
            NoviText = "CREATE TABLE #TempOdjava1 ( IDArtikla bigint,  Sifra nvarchar(80), EAN nvarchar(80), naziv nvarchar(50), odjel int, NC decimal (18,3) , MPC decimal (18,3), Vrsta int ) " + _
            "INSERT INTO #TempOdjava1 " + _
            "EXEC dbo.ZadnjeKalkulacijeTRGNew " & cboMT.SelectedValue & ", '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'"
            myCommand.CommandText = NoviText
            myCommand.ExecuteNonQuery()

            ' The INNER JOIN keeps only articles for which the procedure returned a row, and the
            ' lines take their NC and MPC from there. If no article matches, the function returns
            ' False.
            NoviText = " SELECT #TempOdjava.IDArtikla, #TempOdjava.EAN,#TempOdjava.UkKol,#TempOdjava.UkAmb,#TempOdjava1.NC, #TempOdjava1.MPC FROM #TempOdjava INNER JOIN #TempOdjava1 on #TempOdjava.IDArtikla=#TempOdjava1.IDArtikla "
            TableOdjava = SelectResult(NoviText, Nothing, True)
            If TableOdjava.Rows.Count = 0 Then
                Return False
            End If

            ' The transaction starts only here, so the preparation above is outside it and every
            ' insert below runs inside it.
            tr = myConnection.BeginTransaction
            myCommand.Transaction = tr

            'upisivanje zaglavlja povrata
            NoviText = "INSERT INTO PovratG (MT, Godina, BrojPovrata, Datum, PartnerID, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno, OdjavaProdaje, PeriodOdjaveProdajeOd, PeriodOdjaveProdajeDo) " + _
            " VALUES (" & cboMT.SelectedValue & "," & dtpDatumOd.Value.Year & "," & MaxBr & ",'" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:57") & "'," & Partner & ",'" & Replace(cboMT.Text, "'", "''") & vbCrLf & "Odjava konsignacijske prodaje: " & MaxBr & "/" & dtpDatumOd.Value.Year & vbCrLf & "Period: " & Format(dtpDatumOd.Value, "dd.MM.yyyy") & "-" & Format(dtpDatumDo.Value, "dd.MM.yyyy") & "',0,0,'K','" & Replace(My.User.Name, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0,1,'" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:01") & "','" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:57") & "'); " & _
            "SELECT ID, MT, Godina, BrojPovrata, Datum, PartnerID, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, UserLast, DatumLast, UserZaklj, DatumZaklj, UserStorno, DatumStorno, ExportZaklj, ExportStorno, Z, OdjavaProdaje, PeriodOdjaveProdajeOd, PeriodOdjaveProdajeDo FROM PovratG WHERE (ID = SCOPE_IDENTITY())"
            ' The header's Datum and period end are stored at 23:59:57 of the end date, and the
            ' period start at 00:00:01. Napomena holds the cost-centre name, the number as
            ' MaxBr/year and the period as dd.MM.yyyy-dd.MM.yyyy. Zakljuceno and Storno start at 0
            ' and OdjavaProdaje at 1. The trailing SELECT returns the new row by SCOPE_IDENTITY(),
            ' and ExecuteScalar takes its first column.
            myCommand.CommandText = NoviText
            'ID glave povrata
            IDGlave = myCommand.ExecuteScalar()

            ' BrStavke numbers lines from 1 in the join's row order. Numbers are written as text
            ' with the decimal comma replaced by a point, so 12,5 becomes the SQL literal 12.5.
            ' The tax ID, rate and amount come from PDVID, PDVStopa and IznosPoreza for the
            ' article and its MPC, and Marza and MarzaIznos are written as 0.
            For i As Integer = 0 To TableOdjava.Rows.Count - 1 Step 1
                NoviText = "INSERT INTO PovratS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN, KolicinaNesukladno) " + _
                "VALUES (" & IDGlave & "," & i + 1 & "," & TableOdjava.Rows(i)("IDArtikla") & "," & Replace(TableOdjava.Rows(i)("UkKol"), ",", ".") & "," & Replace(TableOdjava.Rows(i)("NC"), ",", ".") & ",0,0," & PDVID(TableOdjava.Rows(i)("IDArtikla"), False) & "," & Replace(PDVStopa(PDVID(TableOdjava.Rows(i)("IDArtikla"), False)), ",", ".") & "," & Replace(IznosPoreza(PDVStopa(PDVID(TableOdjava.Rows(i)("IDArtikla"), False)), TableOdjava.Rows(i)("MPC")), ",", ".") & "," & Replace(TableOdjava.Rows(i)("UkAmb"), ",", ".") & "," & Replace(TableOdjava.Rows(i)("MPC"), ",", ".") & ",'" & Replace(TableOdjava.Rows(i)("EAN").ToString(), "'", "''") & "',0)"
                myCommand.CommandText = NoviText
                myCommand.ExecuteNonQuery()

            Next
            tr.Commit()

            myCommand.CommandText = "DROP TABLE #TempOdjava"
            myCommand.ExecuteNonQuery()
            myCommand.CommandText = "DROP TABLE #TempOdjava1"
            myCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' tr is Nothing when the failure came before the transaction started, so there is
            ' nothing to roll back.
            If tr IsNot Nothing Then
                tr.Rollback()
            End If
            Return False
        Finally
            Try
                ' The command is detached from the finished transaction before cleanup. IF
                ' OBJECT_ID skips the drop for tables already dropped or never created. Errors
                ' here are swallowed, so they cannot replace the function's result.
                myCommand.Transaction = Nothing
                myCommand.CommandText = "IF OBJECT_ID('tempdb..#TempOdjava') IS NOT NULL DROP TABLE #TempOdjava; IF OBJECT_ID('tempdb..#TempOdjava1') IS NOT NULL DROP TABLE #TempOdjava1"
                myCommand.ExecuteNonQuery()
            Catch
            End Try
        End Try


    End Function
    Private Sub KonsignacijskaPrimka(ByVal Partner As Long)
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub


    Private Sub cboMT_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.HandleCreated

    End Sub


    ''' <summary>
    ''' Enter behaves like Tab in the filter controls and moves focus to the next control. The other
    ''' KeyDown handlers below do the same.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboOdjeli_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.GotFocus

    End Sub

    Private Sub cboOdjeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOdjeli.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboOdjeli_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.LostFocus

    End Sub

    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged

    End Sub

    Private Sub cboIden1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden1.GotFocus

    End Sub

    Private Sub cboIden1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden1.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)

    End Sub

    Private Sub cboIden1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden1.LostFocus

    End Sub

    Private Sub cboIden1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden1.SelectedIndexChanged

    End Sub

    Private Sub cboIden2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden2.GotFocus

    End Sub


    Private Sub cboIden2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden2.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboIden2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden2.LostFocus

    End Sub

    Private Sub cboIden2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden2.SelectedIndexChanged

    End Sub

    Private Sub cboIden3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden3.GotFocus

    End Sub



    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged

    End Sub


    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged

    End Sub

    Private Sub cboIden3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden3.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboIden4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden4.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboIden5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden5.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboIden6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden6.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboIden7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden7.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboIden8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden8.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)

    End Sub

    Private Sub cboIden9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden9.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)

    End Sub


    ''' <summary>
    ''' Any change resets lblPLU to "0", which means no article restriction. Unchecking enables and
    ''' focuses the cleared EAN box so an article can be chosen. Checking shows the all-articles
    ''' text and disables the box, so its KeyDown cannot change lblPLU.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        lblPLU.Text = "0"
        If Not chkSviArtikli.Checked = True Then
            txtEAN.Enabled = True
            txtEAN.Clear()
            txtEAN.Focus()
            txtEAN.SelectAll()
        Else
            lblNazivArtikla.Text = "SVI ARTIKLI"
            txtEAN.Clear()
            txtEAN.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' After the designer setup, the form takes its background colour from postavi_boje.
    ''' Localizer.Active is a static DevExpress setting, so assigning MsgBoxLocalizer here affects
    ''' DevExpress controls across the application, not only this form.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
