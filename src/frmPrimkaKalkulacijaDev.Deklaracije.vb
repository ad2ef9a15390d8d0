' Prints product declarations for the calculation chosen on the form by MT, number and year. The
' handler finds the calculation header and loads its item lines with main EAN, retail price, unit
' and received quantity. It then asks which layout to use. Most layouts fill a Crystal Report and
' show it in the shared frmCR viewer. Layout 5 first builds two in-memory tables linked by the
' item row index, and layout 7 sends one label-printer job per item to a printer named in a stored
' setting. The wait message opened before the layout branch is closed at the end of the handler
' and in both catch blocks.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Partial Public Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each step depends on the one before: the header ID found by MT, Broj and Godina selects the
    ''' item lines, and those lines drive every layout. Errors from the database or the reports fall
    ''' into the outer catch, except in layout 7, which handles its own.
    ''' </summary>
    Private Sub btnDeklaracije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeklaracije.Click
        Try


            'Ispis deklaracija
            'Prvo potražimo  kalkulaciju
            Dim tbl As DataTable
            Dim id_kalk As Long
            ' The filter values are read straight from the combo box and the two numeric editors,
            ' so they must hold the wanted calculation before the button is clicked.
            tbl = SelectResult("Select * from KalkulacijeG where MT=" & Me.cboMT.SelectedValue & " and Broj=" & Me.nudBroj.Value & " and Godina=" & Me.nudGodina.Value, , True)
            ' The print button follows this lookup: with no matching calculation it is disabled
            ' and nothing is printed, and with a match it is enabled again.
            If tbl.Rows.Count = 0 Then
                tbl = Nothing
                Me.btnIspis.Enabled = False
                Exit Sub
            Else
                Me.btnIspis.Enabled = True

            End If

            ' Only the first matching header is used, even if MT, number and year match more than
            ' one row.
            id_kalk = tbl.Rows(0)("ID")
            Dim RefKalk As String
            ' This reference, for example "KALK: 15 / 2023", is copied into the Napomena column of
            ' every item row returned below.
            RefKalk = "KALK: " & Me.nudBroj.Value & " / " & nudGodina.Value
            Dim dtc As DataTable
            ' The inner join on EAN with GlavniEAN = 1 drops items that have no main EAN, and an
            ' item with more than one main EAN appears once per such EAN. The left join to PrimkeS
            ' matches the calculation ID to the receipt header, the article and the row number RB
            ' to BrStavke. Kolicina is therefore DBNull when no receipt line matches, and the code
            ' below has to handle that.
            dtc = SelectResult(" SELECT Artikli.ID, Artikli.Naziv, KalkulacijeS.MPC, EAN.EAN, '" & RefKalk & "' AS Napomena, Lower(JMJ.NazivJMJ) as JMJ, PrimkeS.Kolicina " & _
 " FROM KalkulacijeG INNER JOIN " & _
 " KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID INNER JOIN " & _
 " Artikli ON KalkulacijeS.IDArtikla = Artikli.ID INNER JOIN " & _
 " EAN ON KalkulacijeS.IDArtikla = EAN.IDArtikla INNER JOIN " & _
 " JMJ ON Artikli.JMJ = JMJ.IDJMJ " & _
" left join PrimkeS on KalkulacijeS.ID = PrimkeS.IDGlave and KalkulacijeS.IDArtikla = PrimkeS.IDArtikla and KalkulacijeS.RB = Primkes.BrStavke " & _
 "WHERE EAN.GlavniEAN = 1 and KalkulacijeG.ID = " & id_kalk, , True)
            ' A calculation with no printable lines ends here without asking for a layout.
            If dtc.Rows.Count = 0 Then
                Exit Sub
            End If

            ' Returns the chosen layout number, and 0 means nothing was chosen. A layout number
            ' that no Case below handles prints nothing and goes straight to closing the wait
            ' message.
            Dim vrsta_deklaracije As Integer = frmVrstaDeklaracije.VrstaDeklaracije(True)
            If vrsta_deklaracije = 0 Then Exit Sub


            ' Shows the wait message. DoEvents lets the form repaint it before the long-running
            ' report or label work starts.
            poruka_radim()
            Application.DoEvents()
            Select Case vrsta_deklaracije
                Case 0
                    Exit Sub
                Case 1

                    ' Layouts 1 to 4 pass the item table unchanged as the report data source. The
                    ' data source is set before any parameter, and then the viewer form is
                    ' maximised and shown.
                    Dim rptDeklaracije As New rptDeklaracije
                    rptDeklaracije.SetDataSource(dtc)
                    frmCR.CrystalReportViewer1.ReportSource = rptDeklaracije
                    ' NazivDok is the fallback text from ml_string followed by number and year. It
                    ' differs from RefKalk only in the text prefix.
                    rptDeklaracije.SetParameterValue("NazivDok", ml_string(3693, "KALK: ") & Me.nudBroj.Value & " / " & nudGodina.Value)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Case 2
                    Dim rptDeklaracije1 As New rptDeklaracije1
                    rptDeklaracije1.SetDataSource(dtc)
                    frmCR.CrystalReportViewer1.ReportSource = rptDeklaracije1
                    ' Layout 2 uses a different ml_string entry and fallback prefix from layouts
                    ' 1, 3 and 4.
                    rptDeklaracije1.SetParameterValue("NazivDok", ml_string(3694, "KALKULACIJA: ") & Me.nudBroj.Value & " / " & nudGodina.Value)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Case 3
                    Dim rptDeklaracije As New rptDeklaracije3
                    rptDeklaracije.SetDataSource(dtc)
                    frmCR.CrystalReportViewer1.ReportSource = rptDeklaracije
                    rptDeklaracije.SetParameterValue("NazivDok", ml_string(3693, "KALK: ") & Me.nudBroj.Value & " / " & nudGodina.Value)
                    ' Layouts 3 and 4 also pass mNazivKorisnika as the NazivKorisnika report
                    ' parameter.
                    rptDeklaracije.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Case 4
                    Dim rptDeklaracije As New rptDeklaracije5
                    rptDeklaracije.SetDataSource(dtc)
                    frmCR.CrystalReportViewer1.ReportSource = rptDeklaracije
                    rptDeklaracije.SetParameterValue("NazivDok", ml_string(3693, "KALK: ") & Me.nudBroj.Value & " / " & nudGodina.Value)
                    rptDeklaracije.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()


                Case 5
                    ' dt feeds the main report with one row per printed copy. dt2 feeds the
                    ' identifier subreport. The two tables are linked by RB, which holds the index
                    ' of the item in dtc.
                    Dim dt As New DataTable
                    Dim dt2 As New DataTable
                    Dim dtt As DataTable = Nothing
                    Dim mpc As Decimal = 0

                    ' The names of these columns must match the fields that rptDeklaracije6 and
                    ' its subreport expect, because rows are filled by column name.
                    dt.Columns.Add("Uvoznik", GetType(String))
                    dt.Columns.Add("Proizvodjac", GetType(String))
                    dt.Columns.Add("ZemljaPorijekla", GetType(String))
                    dt.Columns.Add("Napomena", GetType(String))
                    dt.Columns.Add("Naziv", GetType(String))
                    dt.Columns.Add("EAN", GetType(String))
                    dt.Columns.Add("NapomenaPlacanje", GetType(String))
                    dt.Columns.Add("NapomenaPlacanje2", GetType(String))
                    dt.Columns.Add("Sifra", GetType(String))

                    dt.Columns.Add("MPC", GetType(Decimal))
                    dt.Columns.Add("RB", GetType(Long))
                    dt.Columns.Add("RucniUnosCijene", GetType(Integer))

                    dt2.Columns.Add("NazivGrupe", GetType(String))
                    dt2.Columns.Add("NazivIdent", GetType(String))
                    dt2.Columns.Add("RB", GetType(Long))

                    Dim rptDeklaracije As New rptDeklaracije6
                    Dim i As Integer
                    Dim koliko As Decimal = 0
                    For i = 0 To CInt(dtc.Rows.Count - 1)
                        ' A missing received quantity counts as one copy, so every item with data
                        ' still gets at least one declaration. For example, Kolicina 3 adds three
                        ' identical rows to dt, all with the same RB.
                        koliko = IIf(IsDBNull(dtc(i)("Kolicina")), 1, dtc(i)("Kolicina"))
                        For j As Integer = 1 To koliko
                            ' Loads importer, producer, country of origin, composition, name, main
                            ' EAN, the two payment notes and the code for one article. The inner
                            ' join to Artikli_Dodatno means an article without extra data returns
                            ' no row. The query runs again for each copy, although its result does
                            ' not change between copies.
                            dtt = SelectResult("Select Uvoznik.Naziv as Uvoznik, Proizvodjac.Naziv as Proizvodjac, ZemljaPodrijetla.Naziv as ZemljaPorijekla, Sastav.Naziv as Napomena, Artikli.Naziv, EAN.EAN, Artikli_Dodatno.NapomenaPlacanje, Artikli_Dodatno.NapomenaPlacanje2, Artikli.Sifra from Artikli inner join Artikli_Dodatno on Artikli.ID = Artikli_Dodatno.IDArtikla left join Proizvodjac on Artikli_Dodatno.ProizvodjacID=Proizvodjac.ID left join ZemljaPodrijetla on Artikli_Dodatno.ZemljaPodrijetlaID=ZemljaPodrijetla.ID left join Uvoznik on Artikli_Dodatno.UvoznikID=Uvoznik.ID left join Sastav on Artikli_Dodatno.SastavID=Sastav.ID left join EAN on Artikli.ID = EAN.IDArtikla where EAN.GlavniEAN = 1 and Artikli.ID = " & dtc.Rows(i)("ID"), , True)
                            ' With no article data, the jump skips the remaining copies and also
                            ' the identifier lookup for this item, so the item appears in neither
                            ' table.
                            If dtt.Rows.Count = 0 Then GoTo SljedeciArtikl
                            ' The price comes from the calculation line rather than from the
                            ' article query, so every copy shows the calculation's MPC.
                            mpc = dtc.Rows(i)("MPC")
                            Dim dr As DataRow
                            dr = dt.NewRow
                            dr("Uvoznik") = dtt.Rows(0)("Uvoznik")
                            dr("Proizvodjac") = dtt.Rows(0)("Proizvodjac")
                            dr("ZemljaPorijekla") = dtt.Rows(0)("ZemljaPorijekla")
                            dr("Napomena") = dtt.Rows(0)("Napomena")
                            dr("Naziv") = dtt.Rows(0)("Naziv")
                            dr("EAN") = dtt.Rows(0)("EAN")
                            dr("NapomenaPlacanje") = dtt.Rows(0)("NapomenaPlacanje")
                            dr("NapomenaPlacanje2") = dtt.Rows(0)("NapomenaPlacanje2")
                            dr("Sifra") = dtt.Rows(0)("Sifra")
                            dr("MPC") = mpc
                            ' RB stores the item index i and not the copy number, which lets the
                            ' subreport link its identifier rows to every copy of the same item.
                            dr("RB") = i
                            ' RucniUnosCijene is always 0 here.
                            dr("RucniUnosCijene") = 0
                            dt.Rows.Add(dr)
                        Next

                        Dim dtn As DataTable
                        ' Fetches the item's identifiers from group 4 only. They are loaded once
                        ' per item, not once per copy, even though each copy in dt refers to them.
                        dtn = SelectResult("Select IdentifikatoriGrupe.NazivGrupe, Identifikatori.NazivIdent from IdentifikatoriGrupe inner join Identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.IDGrupe and Artikli_Identifikatori.IdentID = Identifikatori.IdentID where Artikli_Identifikatori.IDArtikla = " & dtc.Rows(i)("ID") & " and IdentifikatoriGrupe.IDGrupe = 4", , True)

                        For j As Integer = 0 To dtn.Rows.Count - 1
                            Dim dr As DataRow
                            dr = dt2.NewRow
                            dr("NazivGrupe") = dtn.Rows(j)("NazivGrupe")
                            dr("NazivIdent") = dtn.Rows(j)("NazivIdent")
                            ' These rows use the same RB as the item's copies in dt, so the
                            ' subreport can show them under each copy.
                            dr("RB") = i

                            dt2.Rows.Add(dr)
                        Next
' Target of the skip above. The label sits just before Next, so an item without article data goes
' straight to the next item.
SljedeciArtikl:
                    Next
                    ' The subreport data source is set by its name, and that name must exist in
                    ' rptDeklaracije6. The main data source follows.
                    rptDeklaracije.Subreports("subrptDeklaracija6Ident").SetDataSource(dt2)
                    rptDeklaracije.SetDataSource(dt)

                    rptDeklaracije.SetParameterValue("NazivKorisnika", mNazivKorisnika)

                    frmCR.CrystalReportViewer1.ReportSource = rptDeklaracije

                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Case 7
                    'Screen Cards
                    Dim retVal As String = ""

                    Try

                        ' Each item becomes one label job. The job prints the item as many times
                        ' as its received quantity through the ^PQ command near the end of the
                        ' label text.
                        If dtc.Rows.Count > 0 Then
                            Dim dtartdd As DataTable = Nothing
                            Dim dtartident As DataTable = Nothing
                            For i As Integer = 0 To dtc.Rows.Count - 1
                                Dim NazivProizvodjaca, ZemljaProizvoda, POFB100, POFB200, NAZIV_A, Inci, SIFRA As String
                                Dim MPC_SLO As Decimal

                                SIFRA = ""
                                NazivProizvodjaca = ""
                                ZemljaProizvoda = ""
                                NAZIV_A = ""
                                Inci = ""
                                POFB100 = ""
                                POFB200 = ""
                                MPC_SLO = 0

                                ' A single query gathers the code, producer, country, the item
                                ' name and composition text for country ID 2, and the Croatian
                                ' composition. Each text field falls back to an empty string.
                                ' mpcSLO comes from the country 2 price of this article in the
                                ' calculation with the latest DatumZaklj, and it becomes 0 when
                                ' there is none.
                                dtartdd = SelectResult("Select Sifra,ISNULL(kd.mpcSLO,0) mpcSLO,isnull(p.naziv,'') proizvodjac,isnull(z.Naziv,'') ZemljaPodrijetla,isnull(adrz.naziv,'') nazivSLO ,isnull(sas.naziv,'') sastav_HR,isnull(sasd.naziv,'') sastav_SLO from Artikli a left JOIN artikli_drzave adrz on a.id=adrz.idartikla and adrz.iddrzave=2 left JOIN artikli_dodatno ad on a.id=ad.idartikla left JOIN Sastav sas on ad.SastavID=sas.id left JOIN Sastav_drzave sasd on sas.id=sasd.id and sasd.iddrzave=2 left JOIN proizvodjac p on ad.ProizvodjacID=p.ID left JOIN ZemljaPodrijetla z on ad.ZemljaPodrijetlaID=z.ID left JOIN (SELECT TOP 1 mpc mpcSLO,idartikla  FROM KalkulacijeS_Drzave kd LEFT JOIN dbo.KalkulacijeG kg ON kd.id=kg.id WHERE kd.IDartikla=" & dtc.Rows(i)("id") & " AND kd.IDDrzave =2 ORDER BY kg.DatumZaklj DESC ) kd ON a.id=kd.idartikla " & _
                                "where a.ID=" & dtc.Rows(i)("id"), , True)
                                ' When the article is not found, the empty strings and zero price
                                ' set above are printed instead.
                                If dtartdd.Rows.Count > 0 Then
                                    SIFRA = dtartdd.Rows(0)("Sifra")
                                    NazivProizvodjaca = dtartdd.Rows(0)("proizvodjac")
                                    ZemljaProizvoda = dtartdd.Rows(0)("ZemljaPodrijetla")
                                    NAZIV_A = dtartdd.Rows(0)("nazivSLO")
                                    MPC_SLO = dtartdd.Rows(0)("mpcSLO")
                                    POFB100 = dtartdd.Rows(0)("sastav_HR")
                                    POFB200 = dtartdd.Rows(0)("sastav_SLO")

                                End If
                                ' Uses the same group 4 identifier query as layout 5. Only the
                                ' first identifier is printed, in the size line of the label.
                                dtartident = SelectResult("Select IdentifikatoriGrupe.NazivGrupe, Identifikatori.NazivIdent from IdentifikatoriGrupe inner join Identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.IDGrupe and Artikli_Identifikatori.IdentID = Identifikatori.IdentID where Artikli_Identifikatori.IDArtikla = " & dtc.Rows(i)("ID") & " and IdentifikatoriGrupe.IDGrupe = 4", , True)
                                If dtartident.Rows.Count > 0 Then
                                    Inci = dtartident.Rows(0)("NazivIdent")
                                End If

                                ' The label text is rebuilt from scratch for every item, so no
                                ' values carry over from the previous item.
                                retVal = ""

                                ' The first ^XA…^XZ block only sets printer settings such as print
                                ' width and home position. The second block holds the label
                                ' itself, where each ^FT sets a field position, ^A a font and
                                ' size, and ^FD…^FS the text. Database values are inserted into
                                ' the text as they are, without any changes.
                                retVal = "^XA" & vbCrLf & _
                                    "^SZ2^JMA" & vbCrLf & _
                                    "^MCY^PMN" & vbCrLf & _
                                    "^PW490" & vbCrLf & _
                                    "~JSN" & vbCrLf & _
                                    "^JZY" & vbCrLf & _
                                    "^LH0,0^LRN" & vbCrLf & _
                                    "^XZ" & vbCrLf & _
                                    "^XA" & vbCrLf & _
                                    "^FT3,75" & vbCrLf & _
                                    "^CI31" & vbCrLf & _
                                    "^A0,20,20" & vbCrLf & _
                                    "^FDŠifra artikla/artikel : " & SIFRA & "^FS" & vbCrLf & _
                                    "^FT3,95" & vbCrLf & _
                                    "^A0,20,20" & vbCrLf & _
                                    "^FDArtikal/Artikel : ^FS" & vbCrLf & _
                                    "^A@N,25,25,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,125" & vbCrLf & _
                                    "^FD" & dtc.Rows(i)("naziv") & "^FS" & vbCrLf & _
                                    "^A@N,25,25,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,155" & vbCrLf & _
                                    "^FD" & NAZIV_A & "^FS" & vbCrLf & _
                                    "^A0,20,20" & vbCrLf & _
                                    "^FT3,180" & vbCrLf & _
                                    "^FDVeličina/velikost: ^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,195" & vbCrLf & _
                                    "^FD" & Inci & "^FS" & vbCrLf & _
                                    "^A0,15,15" & vbCrLf & _
                                    "^FT3,210" & vbCrLf & _
                                    "^FDUvoznik za HR:^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,225" & vbCrLf & _
                                    "^FDPrimjer d.o.o. Glavna ulica 1  10000 Zagreb, Hrvatska ^FS" & vbCrLf & _
                                    "^A0,15,15" & vbCrLf & _
                                    "^FT3,240" & vbCrLf & _
                                    "^FDUvoznik za SLO:^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,255" & vbCrLf & _
                                    "^FDPrimjer d.o.o. , Glavna cesta 1 1000 Ljubljana, Slovenija ^FS" & vbCrLf & _
                                    "^A0,15,15" & vbCrLf & _
                                    "^FT3,270" & vbCrLf & _
                                    "^FDProizvođač/Izdelovalec:^FS" & vbCrLf & _
                                    "^A@N,12,12,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,285" & vbCrLf & _
                                    "^FD" & NazivProizvodjaca & "^FS" & vbCrLf & _
                                    "^A0,15,15" & vbCrLf & _
                                    "^FT3,300" & vbCrLf & _
                                    "^FDDobavitelj za SLO:^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,315" & vbCrLf & _
                                    "^FDPrimjer d.o.o. Glavna ulica 1  10000 Zagreb, Hrvatska ^FS" & vbCrLf & _
                                    "^A0,15,15" & vbCrLf & _
                                    "^FT3,335" & vbCrLf & _
                                    "^FDZemlja podrijelta/porekla:^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT175,335" & vbCrLf & _
                                    "^FD" & ZemljaProizvoda & "^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,350" & vbCrLf & _
                                    "^FDSirovinski sastav se nalazi na ušivnoj etiketi^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,365" & vbCrLf & _
                                    "^FDSurovinski sestav se nahaja na vsivni etiketi^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,380" & vbCrLf & _
                                    "^FDZnakovi održavanja se nalaze na ušivnoj etiketi^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,395" & vbCrLf & _
                                    "^FDVzdrževanje označeno na vsivni etiketi ^FS" & vbCrLf & _
                                    "^A@N,15,13,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,410" & vbCrLf & _
                                    "^FDSkupljanje \krčenje:dužina\po dolžini do 2%, širina\po širini do 2% ^FS" & vbCrLf & _
                                    "^A0,15,15" & vbCrLf & _
                                    "^FT3,425" & vbCrLf & _
                                    "^FDSirovinski sastav:^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,440" & vbCrLf & _
                                    "^FD" & Microsoft.VisualBasic.Left(POFB100, 50) & "^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,455" & vbCrLf & _
                                    "^FD" & If(Not POFB100 Is Nothing, If(POFB100.Length > 50, Microsoft.VisualBasic.Right(POFB100, POFB100.Length - 50), ""), "") & "^FS" & vbCrLf & _
                                    "^A0,15,15" & vbCrLf & _
                                    "^FT3,470" & vbCrLf & _
                                    "^FDSurovinski sestav:^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,485" & vbCrLf & _
                                    "^FD" & Microsoft.VisualBasic.Left(POFB200, 50) & "^FS" & vbCrLf & _
                                    "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                    "^FT3,500" & vbCrLf & _
                                    "^FD" & If(Not POFB200 Is Nothing, If(POFB200.Length > 50, Microsoft.VisualBasic.Right(POFB200, POFB200.Length - 50), ""), "") & "^FS" & vbCrLf & _
                                    "^AS" & vbCrLf & _
                                    "^FT20,530" & vbCrLf & _
                                    "^FD HR  " & Format(dtc.Rows(i)("mpc"), "#,##0.00").PadLeft(11) & "   KN^FS" & vbCrLf & _
                                    "^FT20,535" & vbCrLf & _
                                    "^GB75,38,2^FS" & vbCrLf & _
                                    "^AS" & vbCrLf & _
                                    "^FT20,570" & vbCrLf & _
                                    "^FD SLO " & Format(MPC_SLO, "#,##0.00").PadLeft(11) & " EUR^FS" & vbCrLf & _
                                    "^FT20,575" & vbCrLf & _
                                    "^GB75,38,2^FS" & vbCrLf & _
                                    "^FO20,610" & vbCrLf & _
                                    "^BY3^BEN,60,Y,N^FD" & Mid(dtc.Rows(i)("ean"), 1, 12) & "^FS" & vbCrLf & _
                                    "^FO5,740" & vbCrLf & _
                                    "^GB300,0,1^FS" & vbCrLf & _
                                    "^A0,30,30" & vbCrLf & _
                                    "^FT3,810" & vbCrLf & _
                                    "^FDna GOTOVINU / GOTOVINO ^FS" & vbCrLf & _
                                    "^AT" & vbCrLf & _
                                    "^FT100,850" & vbCrLf & _
                                    "^FD -20% ^FS" & vbCrLf & _
                                    "^AT" & vbCrLf & _
                                    "^FT3,920" & vbCrLf & _
                                     "^FD HR  " & Format(dtc.Rows(i)("mpc") * 0.8, "#,##0.00").PadLeft(11) & "   KN^FS" & vbCrLf & _
                                    "^FT3,925" & vbCrLf & _
                                    "^GB80,43,2^FS" & vbCrLf & _
                                    "^AT0" & vbCrLf & _
                                    "^FT3,970" & vbCrLf & _
                                    "^FD SLO " & Format(CDbl(MPC_SLO) * 0.8, "#,##0.00").PadLeft(11) & " EUR^FS" & vbCrLf & _
                                    "^FT3,975" & vbCrLf & _
                                    "^GB80,43,2^FS" & vbCrLf & _
                                    "^PQ" & dtc.Rows(i)("kolicina").ToString & ",0,1,Y" & vbCrLf & _
                                    "^XZ "

                                ' Reads the printer name from a stored application setting, with
                                ' an empty string as the default. The whole label text is then
                                ' sent to that printer as raw data.
                                Dim lptPrinter As String = GetSetting("Bratenex", "OM", "LabelPrinter", "")
                                RawPrinterHelper.SendStringToPrinter(lptPrinter, retVal)

                                ' Waits two seconds after each item's job before building the next
                                ' one, so a calculation with 10 items takes at least 20 seconds.
                                System.Threading.Thread.Sleep(2000)
                            Next
                        End If
                        ' Closes the wait message for this layout. The call at the end of the
                        ' outer Try then runs as well.
                        poruka_radim(True)
                    Catch ex As Exception
                        ' Errors while reading item data or sending to the printer stop the
                        ' remaining labels. They are reported here with the label-printer message
                        ' and do not reach the outer catch.
                        poruka_radim(True)
                        XtraMessageBox.Show(ml_string(4000, "GREŠKA PRI ISPISU NA LABEL PRINTER") & vbNewLine & vbNewLine & ex.Message, ml_string(4001, "IMPORT KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End Try

            End Select

            ' Reached after every layout that did not exit early. It closes the wait message while
            ' a report viewer may still be open.
            poruka_radim(True)
          
        Catch ex As Exception

            ' Errors from the other layouts close the wait message and are shown to the user.
            poruka_radim(True)
            ' Shows the raw exception message under the form's own title.
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


End Class
