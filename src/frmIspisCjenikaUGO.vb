' Prints a price list for the selected departments of one cost centre and one till, shown in a
' report viewer. On load, the department grid is filled from the database in its saved order, and
' the till list follows the chosen cost centre. The up and down buttons swap department identity,
' name and check mark between adjacent rows, and the save button writes that order back. Printing
' collects the checked departments, re-sorts the grid, and runs one price query per department
' into a single in-memory table. That table, plus header and footer values read for the cost
' centre, goes to one of four report layouts, which are then shown in frmCR.
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
''' <summary>
''' The grid's mID cell holds the department a row carries after it has been moved; zero means the
''' row still carries its own bound ID. Every consumer reads the effective department as mID when
''' non-zero, otherwise ID.
''' </summary>
Public Class frmIspisCjenikaUGO

    ''' <summary>
    ''' The left join keeps departments that have no saved position. Their displayed RB becomes 0
    ''' through isnull, but the ordering uses the raw joined column, so their place comes from how
    ''' the database sorts nulls. Ties, and departments without a position, fall back to name order.
    ''' </summary>
    Private Sub PrikazOdjela()
        Dim dt As DataTable = Nothing
        dt = SelectResult(" Select Odjeli.ID,Odjeli.Naziv,isnull(CjenikOdjeliSortiranje.RB,0) as RB from Odjeli left join CjenikOdjeliSortiranje on CjenikOdjeliSortiranje.IDOdjela=Odjeli.ID order by CjenikOdjeliSortiranje.RB,Odjeli.Naziv", Nothing, True)

        dgv.DataSource = dt
    End Sub

    ''' <summary>
    ''' Order matters here: the cost-centre list must be bound and its ValueMember set before the
    ''' stored default can be applied as a value.
    ''' </summary>
    Private Sub frmIspisCjenikaUGO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrikazOdjela()
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default cost centre is read from the per-user registry settings, with "0" used when
        ' none is stored. Val turns a non-numeric stored string into 0. If no row has the
        ' resulting value, the combo keeps whatever selection binding gave it.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Called explicitly so the till list always matches the final cost-centre selection. The
        ' event may have fired earlier, while SelectedValue was not yet a number, and that failure
        ' was swallowed.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)
    End Sub


    Private Sub btnOznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOznaciSve.Click
        Dim i As Integer
        For i = 0 To dgv.RowCount - 1
            dgv.Rows(i).Cells("Odabir").Value = True
        Next
    End Sub

    Private Sub btnOdznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdznaciSve.Click
        Dim i As Integer
        For i = 0 To dgv.RowCount - 1
            dgv.Rows(i).Cells("Odabir").Value = False
        Next
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Rebinds the till list to the tills of the current cost centre, ordered by number. While the
    ''' cost-centre combo is still being bound, SelectedValue may not convert to a number; CLng then
    ''' throws, and the empty Catch leaves the till list as it was.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            cboKasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the whole price list in memory before choosing a layout. One query runs per checked
    ''' department, and the departments are taken in the grid's order after the sort chosen below,
    ''' so that order becomes the department order in the report.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Paired with the call passing True at the end of the Try and in its Catch, so both
            ' the success path and the error path close out what this call starts. DoEvents lets
            ' the form repaint before the queries block the thread.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            ' The column names and types here must match the fields the report layouts bind to,
            ' because each layout receives this table through SetDataSource.
            Dim AllCjenik As New DataTable

            Dim FirstLevelColIDOdjela As New DataColumn("IDOdjela", GetType(Long))
            Dim FirstLevelColNazivOdjela As New DataColumn("NazivOdjela", GetType(String))
            Dim FirstLevelColIDArtikla As New DataColumn("IDArtikla", GetType(Long))
            Dim FirstLevelColNazivArtikla As New DataColumn("NazivArtikla", GetType(String))
            ' Cijena is a string, not a number, because the currency suffix is appended to each
            ' price before the report sees it.
            Dim FirstLevelColCijena As New DataColumn("Cijena", GetType(String))
            Dim FirstLevelColJMJ As New DataColumn("NazivJMJ", GetType(String))



            AllCjenik.Columns.Add(FirstLevelColIDOdjela)
            AllCjenik.Columns.Add(FirstLevelColNazivOdjela)
            AllCjenik.Columns.Add(FirstLevelColIDArtikla)
            AllCjenik.Columns.Add(FirstLevelColNazivArtikla)
            AllCjenik.Columns.Add(FirstLevelColCijena)
            AllCjenik.Columns.Add(FirstLevelColJMJ)

            Dim sql As String = ""
            Dim dt As DataTable
            Dim drAllCjenik As DataRow
            Dim i, j As Integer

            Dim sqlItems As String = ""
            ' Starts as a one-slot array holding Nothing. The first checked department fills that
            ' slot, and each later one grows the array by one.
            Dim SelectedIDsOdjela(0) As Object

            For i = 0 To dgv.RowCount - 1
                If dgv.Rows(i).Cells("Odabir").Value = True Then
                    ' Uses the effective department: mID when a move has set it, otherwise the
                    ' bound ID. For example, a row with ID 5 and mID 7 records 7.
                    Dim idOdjela As Long = CLng(IIf(dgv.Rows(i).Cells("mID").Value = 0, dgv.Rows(i).Cells("ID").Value, dgv.Rows(i).Cells("mID").Value))
                    If SelectedIDsOdjela(0) = Nothing Then
                        SelectedIDsOdjela(0) = idOdjela
                    Else
                        ReDim Preserve SelectedIDsOdjela(UBound(SelectedIDsOdjela) + 1)
                        SelectedIDsOdjela(UBound(SelectedIDsOdjela)) = idOdjela
                    End If
                End If
            Next

            ' Re-sorts the grid by department number, by name, or, when neither option is checked,
            ' by the saved position RB. This sort fixes the order in which departments are queried
            ' below.
            If rbSortBrojOdjela.Checked Then
                dgv.Sort(dgv.Columns("ID"), System.ComponentModel.ListSortDirection.Ascending)
            ElseIf rbSortNazivOdjela.Checked Then
                dgv.Sort(dgv.Columns("Naziv"), System.ComponentModel.ListSortDirection.Ascending)
            Else
                dgv.Sort(dgv.Columns("RB"), System.ComponentModel.ListSortDirection.Ascending)
            End If



            ' Checks again each row whose bound ID appears in the list gathered before the sort,
            ' so the checked set follows the departments rather than the row positions they had
            ' before sorting.
            For j = 0 To dgv.RowCount - 1
                If Array.IndexOf(SelectedIDsOdjela, CLng(dgv.Rows(j).Cells("ID").Value)) >= 0 Then
                    dgv.Rows(j).Cells("Odabir").Value = True
                End If
            Next


            ' The suffix depends on mDrzava: 0 gives " kn", 1 " KM", 2 " EUR", 3 " Din" and 4 "
            ' USD". Any other value falls back to " kn". The leading space separates the suffix
            ' from the number.
            Dim ValutaUtrgovini As String = " kn"


            If mDrzava = 0 Then
                ValutaUtrgovini = " kn"
            ElseIf mDrzava = 1 Then
                ValutaUtrgovini = " KM"
            ElseIf mDrzava = 2 Then
                ValutaUtrgovini = " EUR"
            ElseIf mDrzava = 3 Then
                ValutaUtrgovini = " Din"

            ElseIf mDrzava = 4 Then
                ValutaUtrgovini = " USD"
            Else
                ValutaUtrgovini = " kn"
            End If

            ' Each checked row in its new sorted order runs one query, and its results are
            ' appended to AllCjenik.
            For i = 0 To dgv.RowCount - 1
                If dgv.Rows(i).Cells("Odabir").Value = True Then

                    ' The first option reads the Cjenik table and the other reads CjenikPriprema;
                    ' the five price options pick column MPC1 to MPC5. Every variant keeps only
                    ' active articles of Vrsta 0, 1, 4, 9 or 96 for the chosen cost centre and
                    ' till. It also drops zero prices, limits results to this row's department,
                    ' and orders them by article name.
                    If rbCjenikAktivni.Checked Then
                        If rbMPC1.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,Cjenik.MPC1 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join Cjenik on Artikli.ID = Cjenik.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and cjenik.MT=" & CLng(cboMT.SelectedValue) & " and Cjenik.Kasa=" & CLng(cboKasa.SelectedValue) & " And Cjenik.MPC1 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        ElseIf rbMPC2.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,Cjenik.MPC2 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join Cjenik on Artikli.ID = Cjenik.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and cjenik.MT=" & CLng(cboMT.SelectedValue) & " and Cjenik.Kasa=" & CLng(cboKasa.SelectedValue) & " And Cjenik.MPC2 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        ElseIf rbMPC3.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,Cjenik.MPC3 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join Cjenik on Artikli.ID = Cjenik.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and cjenik.MT=" & CLng(cboMT.SelectedValue) & " and Cjenik.Kasa=" & CLng(cboKasa.SelectedValue) & " And Cjenik.MPC3 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        ElseIf rbMPC4.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,Cjenik.MPC4 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join Cjenik on Artikli.ID = Cjenik.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and cjenik.MT=" & CLng(cboMT.SelectedValue) & " and Cjenik.Kasa=" & CLng(cboKasa.SelectedValue) & " And Cjenik.MPC4 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        ElseIf rbMPC5.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,Cjenik.MPC5 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join Cjenik on Artikli.ID = Cjenik.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and cjenik.MT=" & CLng(cboMT.SelectedValue) & " and Cjenik.Kasa=" & CLng(cboKasa.SelectedValue) & " And Cjenik.MPC5 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        End If
                    Else
                        If rbMPC1.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,CjenikPriprema.MPC1 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join CjenikPriprema on Artikli.ID = CjenikPriprema.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and CjenikPriprema.MT=" & CLng(cboMT.SelectedValue) & " and CjenikPriprema.Kasa=" & CLng(cboKasa.SelectedValue) & " And CjenikPriprema.MPC1 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        ElseIf rbMPC2.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,CjenikPriprema.MPC2 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join CjenikPriprema on Artikli.ID = CjenikPriprema.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and CjenikPriprema.MT=" & CLng(cboMT.SelectedValue) & " and CjenikPriprema.Kasa=" & CLng(cboKasa.SelectedValue) & " And CjenikPriprema.MPC2 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        ElseIf rbMPC3.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,CjenikPriprema.MPC3 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join CjenikPriprema on Artikli.ID = CjenikPriprema.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and CjenikPriprema.MT=" & CLng(cboMT.SelectedValue) & " and CjenikPriprema.Kasa=" & CLng(cboKasa.SelectedValue) & " And CjenikPriprema.MPC3 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        ElseIf rbMPC4.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,CjenikPriprema.MPC4 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join CjenikPriprema on Artikli.ID = CjenikPriprema.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and CjenikPriprema.MT=" & CLng(cboMT.SelectedValue) & " and CjenikPriprema.Kasa=" & CLng(cboKasa.SelectedValue) & " And CjenikPriprema.MPC4 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        ElseIf rbMPC5.Checked Then
                            sql = " Select Artikli.ID,Artikli.Naziv + ' - ' + Artikli.StraniNaziv as Naziv,CjenikPriprema.MPC5 as Cijena, Odjeli.Naziv + ' - ' + Odjeli.StraniNaziv as Naz, Odjeli.ID as IDOdjela, JMJ.NazivJMJ from Artikli inner join CjenikPriprema on Artikli.ID = CjenikPriprema.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join JMJ on Artikli.JMJ = JMJ.IDJMJ where Artikli.aktivan = 1  and (Artikli.Vrsta = 0 or Artikli.Vrsta= 4 or Artikli.Vrsta= 1 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96) and CjenikPriprema.MT=" & CLng(cboMT.SelectedValue) & " and CjenikPriprema.Kasa=" & CLng(cboKasa.SelectedValue) & " And CjenikPriprema.MPC5 <> 0 and Odjeli.ID=" & CLng(dgv.Rows(i).Cells("ID").Value) & " order by Artikli.naziv"
                        End If
                    End If
                    ' The SQL is built by concatenation, but every value inserted into it passes
                    ' through CLng first, so only whole numbers reach the statement text.
                    dt = SelectResult(sql, Nothing, True)

                    For j = 0 To dt.Rows.Count - 1
                        drAllCjenik = AllCjenik.NewRow()
                        ' The department ID comes from the grid's bound ID, while the department
                        ' name comes from the query. That name joins the local and foreign names
                        ' with " - ".
                        drAllCjenik.Item("IDOdjela") = dgv.Rows(i).Cells("ID").Value
                        drAllCjenik.Item("NazivOdjela") = dt.Rows(j).Item("Naz")
                        drAllCjenik.Item("IDArtikla") = dt.Rows(j).Item("ID")
                        drAllCjenik.Item("NazivArtikla") = dt.Rows(j).Item("Naziv")
                        ' Concatenation gives the price's default string form followed by the
                        ' suffix. For example, 12.5 with mDrzava 2 becomes "12.5 EUR".
                        drAllCjenik.Item("Cijena") = dt.Rows(j).Item("Cijena") & ValutaUtrgovini
                        drAllCjenik.Item("NazivJMJ") = dt.Rows(j).Item("NazivJMJ")
                        AllCjenik.Rows.Add(drAllCjenik)
                    Next
                End If
            Next

            Dim FooterCjenik1 As String = ""
            Dim FooterCjenik2 As String = ""
            Dim FooterCjenik3 As String = ""
            Dim FooterCjenik4 As String = ""
            Dim FooterCjenik5 As String = ""
            Dim FooterCjenik6 As String = ""
            Dim NazivMT As String = ""
            Dim AdresaMT As String = ""
            Dim ZipPlusGradMT As String = ""

            ' A single query reads the cost-centre data for the header and footer. If no row
            ' matches, the name, address and city stay empty, and all six footers stay empty too.
            Dim dt2 As DataTable = SelectResult("Select NazivMT,NazivMTCjenik,Adresa,KucniBroj, DodatakKucniBroj,PTT,Grad, FooterCjenik1,FooterCjenik2,FooterCjenik3,FooterCjenik4,FooterCjenik5,FooterCjenik6 from MT where MT=" & CLng(cboMT.SelectedValue), Nothing, True)
            If dt2.Rows.Count = 0 Then
                NazivMT = ""
                AdresaMT = ""
                ZipPlusGradMT = ""
            Else
                ' A non-empty name set specifically for the price list replaces the cost centre's
                ' ordinary name.
                NazivMT = IIf(dt2.Rows(0)("NazivMTCjenik") <> "", dt2.Rows(0)("NazivMTCjenik"), dt2.Rows(0)("NazivMT"))
                ' The street, house number and its addition are joined with single spaces. An
                ' empty addition therefore leaves a trailing space.
                AdresaMT = dt2.Rows(0)("Adresa") & " " & dt2.Rows(0)("KucniBroj") & " " & dt2.Rows(0)("DodatakKucniBroj")
                ZipPlusGradMT = dt2.Rows(0)("PTT") & " " & dt2.Rows(0)("Grad")
                FooterCjenik1 = dt2.Rows(0)("FooterCjenik1")
                FooterCjenik2 = dt2.Rows(0)("FooterCjenik2")
                FooterCjenik3 = dt2.Rows(0)("FooterCjenik3")
                FooterCjenik4 = dt2.Rows(0)("FooterCjenik4")
                FooterCjenik5 = dt2.Rows(0)("FooterCjenik5")
                FooterCjenik6 = dt2.Rows(0)("FooterCjenik6")

            End If

            ' The four layout options each create their own report class. The A4 and A5v layouts
            ' translate the title through ml_string, while A5m and A6 pass the fixed text. A6
            ' receives no phone, fax, account or OIB values or labels. If no layout is checked,
            ' the viewer keeps its previous ReportSource.
            If rbA4.Checked = True Then
                Dim rptA4 As New rptUgoCjenikA4
                rptA4.SetDataSource(AllCjenik)
                rptA4.SetParameterValue("NaslovDokumenta", ml_string(6399, "CJENIK - PRICE LIST"))
                rptA4.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rptA4.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rptA4.SetParameterValue("Tel", mTelefon)
                rptA4.SetParameterValue("Fax", mFax)
                rptA4.SetParameterValue("Ziro", mZiro)
                rptA4.SetParameterValue("OIB", mOIB)

                rptA4.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rptA4.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rptA4.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                rptA4.SetParameterValue("mOIB", ml_string(15, "OIB:"))

                rptA4.SetParameterValue("NazivMT", NazivMT)
                rptA4.SetParameterValue("AdresaMT", AdresaMT)
                rptA4.SetParameterValue("GradMT", ZipPlusGradMT)
                ' The font size from the numeric control is passed to the layout as a parameter,
                ' and all four layouts receive it.
                rptA4.SetParameterValue("FontSize", nudFontSize.Value)
                rptA4.SetParameterValue("FooterCjenik1", FooterCjenik1)
                rptA4.SetParameterValue("FooterCjenik2", FooterCjenik2)
                rptA4.SetParameterValue("FooterCjenik3", FooterCjenik3)
                rptA4.SetParameterValue("FooterCjenik4", FooterCjenik4)
                rptA4.SetParameterValue("FooterCjenik5", FooterCjenik5)
                rptA4.SetParameterValue("FooterCjenik6", FooterCjenik6)

                ' Assigning the report to the shared frmCR viewer replaces whatever report it was
                ' showing before.
                frmCR.CrystalReportViewer1.ReportSource = rptA4
            ElseIf rbA5m.Checked = True Then
                Dim rptA5m As New rptUgoCjenikA5m
                rptA5m.SetDataSource(AllCjenik)
                rptA5m.SetParameterValue("NaslovDokumenta", "CJENIK - PRICE LIST")
                rptA5m.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rptA5m.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rptA5m.SetParameterValue("Tel", mTelefon)
                rptA5m.SetParameterValue("Fax", mFax)
                rptA5m.SetParameterValue("Ziro", mZiro)
                rptA5m.SetParameterValue("OIB", mOIB)

                rptA5m.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rptA5m.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rptA5m.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                rptA5m.SetParameterValue("mOIB", ml_string(15, "OIB:"))

                rptA5m.SetParameterValue("NazivMT", NazivMT)
                rptA5m.SetParameterValue("AdresaMT", AdresaMT)
                rptA5m.SetParameterValue("GradMT", ZipPlusGradMT)
                rptA5m.SetParameterValue("FontSize", nudFontSize.Value)
                rptA5m.SetParameterValue("FooterCjenik1", FooterCjenik1)
                rptA5m.SetParameterValue("FooterCjenik2", FooterCjenik2)
                rptA5m.SetParameterValue("FooterCjenik3", FooterCjenik3)
                rptA5m.SetParameterValue("FooterCjenik4", FooterCjenik4)
                rptA5m.SetParameterValue("FooterCjenik5", FooterCjenik5)
                rptA5m.SetParameterValue("FooterCjenik6", FooterCjenik6)
                frmCR.CrystalReportViewer1.ReportSource = rptA5m
            ElseIf rbA5v.Checked = True Then
                Dim rptA5v As New rptUgoCjenikA5v
                rptA5v.SetDataSource(AllCjenik)
                rptA5v.SetParameterValue("NaslovDokumenta", ml_string(6399, "CJENIK - PRICE LIST"))
                rptA5v.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rptA5v.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rptA5v.SetParameterValue("Tel", mTelefon)
                rptA5v.SetParameterValue("Fax", mFax)
                rptA5v.SetParameterValue("Ziro", mZiro)
                rptA5v.SetParameterValue("OIB", mOIB)

                rptA5v.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rptA5v.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rptA5v.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                rptA5v.SetParameterValue("mOIB", ml_string(15, "OIB:"))

                rptA5v.SetParameterValue("NazivMT", NazivMT)
                rptA5v.SetParameterValue("AdresaMT", AdresaMT)
                rptA5v.SetParameterValue("GradMT", ZipPlusGradMT)
                rptA5v.SetParameterValue("FontSize", nudFontSize.Value)
                rptA5v.SetParameterValue("FooterCjenik1", FooterCjenik1)
                rptA5v.SetParameterValue("FooterCjenik2", FooterCjenik2)
                rptA5v.SetParameterValue("FooterCjenik3", FooterCjenik3)
                rptA5v.SetParameterValue("FooterCjenik4", FooterCjenik4)
                rptA5v.SetParameterValue("FooterCjenik5", FooterCjenik5)
                rptA5v.SetParameterValue("FooterCjenik6", FooterCjenik6)
                frmCR.CrystalReportViewer1.ReportSource = rptA5v
            ElseIf rbA6.Checked = True Then
                Dim rptA6 As New rptUgoCjenikA6
                rptA6.SetDataSource(AllCjenik)
                rptA6.SetParameterValue("NaslovDokumenta", "CJENIK - PRICE LIST")
                rptA6.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rptA6.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rptA6.SetParameterValue("NazivMT", NazivMT)
                rptA6.SetParameterValue("AdresaMT", AdresaMT)
                rptA6.SetParameterValue("GradMT", ZipPlusGradMT)
                rptA6.SetParameterValue("FontSize", nudFontSize.Value)
                rptA6.SetParameterValue("FooterCjenik1", FooterCjenik1)
                rptA6.SetParameterValue("FooterCjenik2", FooterCjenik2)
                rptA6.SetParameterValue("FooterCjenik3", FooterCjenik3)
                rptA6.SetParameterValue("FooterCjenik4", FooterCjenik4)
                rptA6.SetParameterValue("FooterCjenik5", FooterCjenik5)
                rptA6.SetParameterValue("FooterCjenik6", FooterCjenik6)
                frmCR.CrystalReportViewer1.ReportSource = rptA6

            End If

            poruka_radim(True, "", "")
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(4189, "ISPIS CJENIKA UGO"), MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try


    End Sub

    ''' <summary>
    ''' Toggles the check mark of every selected row, not only the clicked cell. With several rows
    ''' selected, each row flips independently: checked rows become unchecked and unchecked rows
    ''' become checked.
    ''' </summary>
    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        Dim i As Integer
        For i = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Selected Then
                If dgv.Rows(i).Cells("Odabir").Value = True Then
                    dgv.Rows(i).Cells("Odabir").Value = False
                Else
                    dgv.Rows(i).Cells("Odabir").Value = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves the current department one row up by swapping the effective ID, name and check mark
    ''' with the row above. The bound ID and RB cells stay where they are, so mID records which
    ''' department each row now carries. SelectedRows(0) is read as the current row, so the code
    ''' expects the current row to be the selected one.
    ''' </summary>
    Private Sub btnGore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGore.Click
        Dim currRow As Integer = dgv.CurrentRow.Index
        ' The first row has nothing above it, so the button does nothing there.
        If currRow = 0 Then
            Exit Sub
        End If
        Dim tmpId As Long = 0
        Dim tmpNaziv As String = ""
        Dim tmpSelected As Boolean = False

        ' Reads the effective department of the row above. If its mID has never been set, its
        ' bound ID is used instead.
        tmpId = IIf(dgv.Rows(currRow - 1).Cells("mID").Value > 0, dgv.Rows(currRow - 1).Cells("mID").Value, dgv.Rows(currRow - 1).Cells("ID").Value)
        tmpNaziv = dgv.Rows(currRow - 1).Cells("Naziv").Value
        tmpSelected = dgv.Rows(currRow - 1).Cells("Odabir").Value

        ' Example: row 0 has ID 5 and name A, and row 1 has ID 7 and name B, both with mID 0. With
        ' row 1 current, row 0 ends with mID 7 and name B, and row 1 ends with mID 5 and name A.
        ' Both bound IDs stay 5 and 7.
        dgv.Rows(currRow - 1).Cells("mID").Value = IIf(dgv.SelectedRows(0).Cells("mID").Value = 0, dgv.SelectedRows(0).Cells("ID").Value, dgv.SelectedRows(0).Cells("mID").Value)
        dgv.Rows(currRow - 1).Cells("Naziv").Value = dgv.SelectedRows(0).Cells("Naziv").Value
        dgv.Rows(currRow - 1).Cells("Odabir").Value = dgv.SelectedRows(0).Cells("Odabir").Value

        dgv.Rows(currRow).Cells("mID").Value = tmpId
        dgv.Rows(currRow).Cells("Naziv").Value = tmpNaziv
        dgv.Rows(currRow).Cells("Odabir").Value = tmpSelected


        ' Moves the selection and the current cell to the row that now holds the moved department.
        ' Repeated clicks therefore keep moving the same department, and SelectedRows(0) again
        ' matches the current row.
        dgv.ClearSelection()


        dgv.Rows(currRow - 1).Selected = True
        dgv.CurrentCell = dgv.Item("Naziv", currRow - 1)


    End Sub

    ''' <summary>
    ''' Mirrors the up button: it swaps the current row with the row below and follows the
    ''' department downward. The last row has no row below, so the button does nothing there.
    ''' </summary>
    Private Sub btnDolje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDolje.Click

        Dim currRow As Integer = dgv.CurrentRow.Index
        If currRow = dgv.Rows.Count - 1 Then
            Exit Sub
        End If

        Dim tmpId As Long = 0
        Dim tmpNaziv As String = ""
        Dim tmpSelected As Boolean = False

        tmpId = IIf(dgv.Rows(currRow + 1).Cells("mID").Value > 0, dgv.Rows(currRow + 1).Cells("mID").Value, dgv.Rows(currRow + 1).Cells("ID").Value)
        tmpNaziv = dgv.Rows(currRow + 1).Cells("Naziv").Value
        tmpSelected = dgv.Rows(currRow + 1).Cells("Odabir").Value

        ' The current row's effective ID, name and check mark are written into the row below
        ' before the values saved from that row are written back. The temporary copies prevent the
        ' second half of the swap from reading values that were already overwritten.
        dgv.Rows(currRow + 1).Cells("mID").Value = IIf(dgv.SelectedRows(0).Cells("mID").Value = 0, dgv.SelectedRows(0).Cells("ID").Value, dgv.SelectedRows(0).Cells("mID").Value)
        dgv.Rows(currRow + 1).Cells("Naziv").Value = dgv.SelectedRows(0).Cells("Naziv").Value
        dgv.Rows(currRow + 1).Cells("Odabir").Value = dgv.SelectedRows(0).Cells("Odabir").Value

        dgv.Rows(currRow).Cells("mID").Value = tmpId
        dgv.Rows(currRow).Cells("Naziv").Value = tmpNaziv
        dgv.Rows(currRow).Cells("Odabir").Value = tmpSelected

        dgv.ClearSelection()
        dgv.Rows(currRow + 1).Selected = True
        dgv.CurrentCell = dgv.Item("Naziv", currRow + 1)
    End Sub

    ''' <summary>
    ''' Writes the grid's current row order as the saved department order. This is allowed only on
    ''' the main database; on any other database a message is shown and nothing is written.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim sql As String = ""
        Dim SqlComm As New SqlClient.SqlCommand("", myConnection)
        Dim i As Integer
        Try
            ' The whole table is emptied first, so after a successful save it holds exactly one
            ' row per grid row. Departments no longer in the grid lose their saved position.
            sql = " DELETE FROM CjenikOdjeliSortiranje"
            SqlComm.CommandText = sql
            SqlComm.ExecuteNonQuery()

            For i = 0 To dgv.RowCount - 1

                ' Each row stores its effective department with RB equal to its position plus one.
                ' With the up-button example above, department 7 gets RB 1 and department 5 gets
                ' RB 2, and PrikazOdjela then orders them that way.
                sql = " INSERT INTO CjenikOdjeliSortiranje (IDOdjela,RB) Values ( " & CLng(IIf(dgv.Rows(i).Cells("mID").Value = 0, dgv.Rows(i).Cells("ID").Value, dgv.Rows(i).Cells("mID").Value)) & "," & i + 1 & ")"
                SqlComm.CommandText = sql
                SqlComm.ExecuteNonQuery()
            Next

            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
            Application.DoEvents()

            ' Reloads the grid from the database so it shows the order just saved.
            PrikazOdjela()

        Catch ex As Exception

            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4188, "GREŠKA PRI SPREMANJU POSTAVKI SORTIRANJA ODJELA") & vbCrLf & vbCrLf & ex.Message, ml_string(4189, "ISPIS CJENIKA UGO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the shared colour scheme to the form. It also sets the DevExpress message-box
    ''' localizer, which is a shared setting and so affects every DevExpress message box shown
    ''' afterwards, not only those on this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
