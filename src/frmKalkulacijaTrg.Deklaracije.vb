' Prints product declaration labels for the calculation document chosen on the form (cboMT,
' nudBroj, nudGodina). A single click handler checks that the document may be used on this
' database and loads the calculation header and its item lines. It then asks the user for a
' declaration type and routes the item table to one of several Crystal Reports layouts, or builds
' label-printer commands for each item and sends them directly to a printer. Quantities from the
' linked receipt decide how many declarations each item gets, either as repeated rows or as a
' printer copy count. All database access goes through SelectResult, and errors are shown in
' message boxes.
Imports SmartOffice.modSmartOffice
Imports Microsoft.Office.Interop
Imports DevExpress.XtraEditors
Imports ChilkatDotNet2

Partial Public Class frmKalkulacijaTrg
  Inherits DevExpress.XtraEditors.XtraForm

  Private Sub btnDeklaracije_Click(sender As System.Object, e As System.EventArgs) Handles btnDeklaracije.Click
    ' The "KALK_TRG" document type must be allowed for the selected cboMT value on this database;
    ' otherwise the handler stops before any query runs.
    If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
      Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
      Application.DoEvents()
      Return
    End If

    Try
      ' Loads the calculation header. Only the first matching row's ID is used, and finding no
      ' header also disables btnIspis.
      Dim dt As DataTable = SelectResult("Select * from KalkulacijeG where MT=" & CLng(cboMT.SelectedValue) & " and Broj=" & nudBroj.Value & " and Godina=" & nudGodina.Value, Nothing, True)
      If dt.Rows.Count = 0 Then
        dt = Nothing
        btnIspis.Enabled = False
        Exit Sub
      End If

      btnIspis.Enabled = True

      Dim ID As Long = dt.Rows(0).Item("ID")
      Dim Napomena As String = ml_string(3693, "KALK: ") & nudBroj.Value & " / " & nudGodina.Value

      ' The INNER JOIN on EAN with GlavniEAN = 1 drops items that have no main EAN, and it repeats
      ' an item once for each main EAN it has. The LEFT JOIN to PrimkeS matches the receipt line
      ' by header ID, item and line number (RB = BrStavke). When no receipt line exists, Kolicina
      ' falls back to 1.
      dt = SelectResult(" SELECT Artikli.ID, Artikli.Naziv, KalkulacijeS.MPC, EAN.EAN, '" & Napomena.Replace("'", "''") & "' AS Napomena, Lower(JMJ.NazivJMJ) as JMJ, isnull(PrimkeS.Kolicina,1) as Kolicina " & _
                          " FROM KalkulacijeG INNER JOIN  KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID INNER JOIN  Artikli ON KalkulacijeS.IDArtikla = Artikli.ID INNER JOIN " & _
                          " EAN ON KalkulacijeS.IDArtikla = EAN.IDArtikla INNER JOIN  JMJ ON Artikli.JMJ = JMJ.IDJMJ " & _
                          " left join PrimkeS on KalkulacijeS.ID = PrimkeS.IDGlave and KalkulacijeS.IDArtikla = PrimkeS.IDArtikla and KalkulacijeS.RB = Primkes.BrStavke" & _
                          " WHERE EAN.GlavniEAN = 1 and KalkulacijeG.ID = " & ID, Nothing, True)

      ' A calculation with no printable items ends silently, before the type dialog is shown.
      If dt.Rows.Count = 0 Then Exit Sub

      ' The dialog returns the chosen declaration type, and 0 means the user cancelled.
      Dim VDekl As Integer = frmVrstaDeklaracije.VrstaDeklaracije(True)
      If VDekl = 0 Then Exit Sub

      Dim dt_print As New DataTable

      ' Types 5, 6 and 7 take the query result as it is. Type 5 repeats rows itself and type 7
      ' passes the quantity to the printer, so the expansion below applies only to the report
      ' types.
      If VDekl = 5 Or VDekl = 6 Or VDekl = 7 Then
        dt_print = dt
      Else
        ' The quantity question is offered only when the PrimkaKalkulacija setting in the OM
        ' section is "1". Otherwise each item prints once.
        If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
          If XtraMessageBox.Show(ml_string(4305, "ŽELITE LI ISPISATI ONOLIKO DEKLARACIJA KOLIKA JE KOLIČINA ZA SVAKI ARTIKL NA PRIMCI ?"), ml_string(4187, "ISPIS DEKLARACIJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The expanded table is built with its own schema, which renames ID to IDArtikla and
            ' types Kolicina as Long.
            dt_print.Columns.Add("Naziv", GetType(String))
            dt_print.Columns.Add("MPC", GetType(Decimal))
            dt_print.Columns.Add("EAN", GetType(String))
            dt_print.Columns.Add("JMJ", GetType(String))
            dt_print.Columns.Add("Napomena", GetType(String))
            dt_print.Columns.Add("Kolicina", GetType(Long))
            dt_print.Columns.Add("IDArtikla", GetType(Long))

            Dim dr As DataRow

            For i = 0 To dt.Rows.Count - 1
              ' Each item is copied once per unit of quantity, so Kolicina 3 gives three identical
              ' rows and Kolicina 0 gives none. Convert.ToInt32 rounds a fractional quantity to
              ' the nearest even integer, so 2.5 becomes 2.
              For j = 0 To Convert.ToInt32(dt.Rows(i).Item("Kolicina")) - 1

                dr = dt_print.NewRow()
                dr("EAN") = dt.Rows(i).Item("EAN")
                dr("Naziv") = dt.Rows(i).Item("Naziv")
                dr("MPC") = dt.Rows(i).Item("MPC")
                dr("JMJ") = dt.Rows(i).Item("JMJ")
                dr("Napomena") = dt.Rows(i).Item("Napomena")
                ' Each copy still carries the full quantity, not 1.
                dr("Kolicina") = dt.Rows(i).Item("Kolicina")
                dr("IDArtikla") = dt.Rows(i).Item("ID")

                dt_print.Rows.Add(dr)
              Next
            Next
          Else
            dt_print = dt
          End If

        Else
          dt_print = dt
        End If

      End If

      ' poruka_radim is called here with False and with True on every exit after this point,
      ' including both Catch blocks.
      poruka_radim(False, "", "")
      Application.DoEvents()

      Dim bleedMargins(3) As Object
      Dim mpc As Decimal = 0
      Dim mpcSLO As Decimal = 0
      Dim mpcHR As Decimal = 0
      Dim popustSLO As Decimal = 0


      ' Types 1 to 4 bind dt_print to a report, set the NazivDok caption and show the maximized
      ' frmCR viewer.
      Select Case VDekl
        Case 0
          Exit Sub
        Case 1

          Dim rptDekl As rptDeklaracije = New rptDeklaracije
          rptDekl.SetDataSource(dt_print)
          frmCR.CrystalReportViewer1.ReportSource = rptDekl

          ' Types 1, 3 and 4 use the short "KALK: " caption, while type 2 uses "KALKULACIJA: ".
          rptDekl.SetParameterValue("NazivDok", ml_string(3693, "KALK: ") & nudBroj.Value & " / " & nudGodina.Value)
          frmCR.WindowState = FormWindowState.Maximized
          frmCR.Show()

          Exit Select
        Case 2
          Dim rptDekl1 As rptDeklaracije1 = New rptDeklaracije1
          rptDekl1.SetDataSource(dt_print)
          frmCR.CrystalReportViewer1.ReportSource = rptDekl1

          rptDekl1.SetParameterValue("NazivDok", ml_string(3694, "KALKULACIJA: ") & nudBroj.Value & " / " & nudGodina.Value)
          frmCR.WindowState = FormWindowState.Maximized
          frmCR.Show()

          Exit Select
        Case 3
          Dim rptDekl3 As rptDeklaracije3 = New rptDeklaracije3
          rptDekl3.SetDataSource(dt_print)
          frmCR.CrystalReportViewer1.ReportSource = rptDekl3

          rptDekl3.SetParameterValue("NazivDok", ml_string(3693, "KALK: ") & nudBroj.Value & " / " & nudGodina.Value)
          ' Type 3 differs from type 1 only in its report class and in passing mNazivKorisnika as
          ' an extra parameter.
          rptDekl3.SetParameterValue("NazivKorisnika", mNazivKorisnika)

          frmCR.WindowState = FormWindowState.Maximized
          frmCR.Show()

          Exit Select

        Case 4

          ' Type 4 uses the rptDeklaracije5 report class, and page margins can be set from a file.
          Dim rptDekl4 As rptDeklaracije5 = New rptDeklaracije5
          rptDekl4.SetDataSource(dt_print)

          ' The margins file is optional. Only its first line is read, as semicolon-separated
          ' left;top;right;bottom values, for example "1;0.5;1;0.5". An empty first line keeps the
          ' report's own margins.
          If IO.File.Exists(mSmartOfficeTalvenor & "\deklaracijemargine\tip4.txt") Then
            Dim reader As IO.StreamReader
            reader = My.Computer.FileSystem.OpenTextFileReader(mSmartOfficeTalvenor & "\deklaracijemargine\tip4.txt")


            Dim m As String = ""

            m = reader.ReadLine
            reader.Close()

            If m <> "" Then
              ' The line must have at least four numeric parts. Otherwise indexing or conversion
              ' throws, and the outer Catch reports the error.
              bleedMargins = Split(m, ";")

              Dim prtOptions = rptDekl4.PrintOptions
              ' The centimetre strings are converted implicitly and multiplied by the factor, so
              ' 1.5 gives about 849.25.
              Dim leftMargin = bleedMargins(0) * 566.1667982109971 'converting cm to twips
              Dim topMargin = bleedMargins(1) * 566.1667982109971 'converting cm to twips
              Dim rightMargin = bleedMargins(2) * 566.1667982109971 'converting cm to twips
              Dim bottomMargin = bleedMargins(3) * 566.1667982109971 'converting cm to twips
              Dim margins = New CrystalDecisions.Shared.PageMargins(leftMargin, topMargin, rightMargin, bottomMargin)
              prtOptions.ApplyPageMargins(margins)
            End If
          End If

          frmCR.CrystalReportViewer1.ReportSource = rptDekl4

          rptDekl4.SetParameterValue("NazivDok", ml_string(3693, "KALK: ") & nudBroj.Value & " / " & nudGodina.Value)
          rptDekl4.SetParameterValue("NazivKorisnika", mNazivKorisnika)

          frmCR.WindowState = FormWindowState.Maximized
          frmCR.Show()

          Exit Select

        Case 5
          ' Type 5 builds two tables for the report: one row per declaration copy, and one row per
          ' identifier of group 4. Both tables carry RB = item index i.
          Dim deklaracije As DataTable = New DataTable
          Dim deklaracijeIdent As DataTable = New DataTable
          Dim dtIdent As DataTable = Nothing
          Dim mpc6 As Decimal = 0

          deklaracije.Columns.Add("Uvoznik", GetType(String))
          deklaracije.Columns.Add("Proizvodjac", GetType(String))
          deklaracije.Columns.Add("ZemljaPorijekla", GetType(String))
          deklaracije.Columns.Add("Napomena", GetType(String))
          deklaracije.Columns.Add("Naziv", GetType(String))
          deklaracije.Columns.Add("EAN", GetType(String))
          deklaracije.Columns.Add("NapomenaPlacanje", GetType(String))
          deklaracije.Columns.Add("NapomenaPlacanje2", GetType(String))
          deklaracije.Columns.Add("Sifra", GetType(String))
          deklaracije.Columns.Add("MPC", GetType(Decimal))
          deklaracije.Columns.Add("RB", GetType(Long))
          deklaracije.Columns.Add("RucniUnosCijene", GetType(Integer))

          deklaracijeIdent.Columns.Add("NazivGrupe", GetType(String))
          deklaracijeIdent.Columns.Add("NazivIdent", GetType(String))
          deklaracijeIdent.Columns.Add("RB", GetType(Long))

          Dim rptDekl6 As rptDeklaracije6 = New rptDeklaracije6
          Dim brojKopija As Decimal = 0

          For i = 0 To dt.Rows.Count - 1

            brojKopija = IIf(IsDBNull(dt.Rows(i)("Kolicina")), 1, dt.Rows(i)("Kolicina"))

            For j = 1 To CInt(brojKopija)

              ' This query runs once per copy, and its LEFT JOINs leave producer, origin, importer
              ' and composition as DBNull when they are missing.
              dtIdent = SelectResult("Select Uvoznik.Naziv as Uvoznik, Proizvodjac.Naziv as Proizvodjac, ZemljaPodrijetla.Naziv as ZemljaPorijekla, Sastav.Naziv as Napomena, Artikli.Naziv, EAN.EAN, Artikli_Dodatno.NapomenaPlacanje, Artikli_Dodatno.NapomenaPlacanje2, Artikli.Sifra " & _
              "from Artikli inner join Artikli_Dodatno on Artikli.ID = Artikli_Dodatno.IDArtikla " & _
              "left join Proizvodjac on Artikli_Dodatno.ProizvodjacID=Proizvodjac.ID " & _
              "left join ZemljaPodrijetla on Artikli_Dodatno.ZemljaPodrijetlaID=ZemljaPodrijetla.ID " & _
              "left join Uvoznik on Artikli_Dodatno.UvoznikID=Uvoznik.ID " & _
              "left join Sastav on Artikli_Dodatno.SastavID=Sastav.ID " & _
              "left join EAN on Artikli.ID = EAN.IDArtikla " & _
              "where EAN.GlavniEAN = 1 and Artikli.ID = " & dt.Rows(i)("ID"), Nothing, True)

              ' An item with no additional-data row or no main EAN jumps to end_this_loop. This
              ' skips its remaining copies and its identifier rows, and the loop continues with
              ' the next item.
              If dtIdent.Rows.Count = 0 Then
                GoTo end_this_loop
              End If

              mpc6 = dt.Rows(i)("MPC")

              Dim rowdek = deklaracije.NewRow()

              rowdek("Uvoznik") = dtIdent.Rows(0).Item("Uvoznik")
              rowdek("Proizvodjac") = dtIdent.Rows(0).Item("Proizvodjac")
              rowdek("ZemljaPorijekla") = dtIdent.Rows(0).Item("ZemljaPorijekla")
              rowdek("Napomena") = dtIdent.Rows(0).Item("Napomena")
              rowdek("Naziv") = dtIdent.Rows(0).Item("Naziv")
              rowdek("EAN") = dtIdent.Rows(0).Item("EAN")
              rowdek("NapomenaPlacanje") = dtIdent.Rows(0).Item("NapomenaPlacanje")
              rowdek("NapomenaPlacanje2") = dtIdent.Rows(0).Item("NapomenaPlacanje2")
              rowdek("Sifra") = dtIdent.Rows(0).Item("Sifra")
              rowdek("MPC") = mpc6
              ' RB holds the item's position in dt, not a copy counter, so all copies of an item
              ' share the same RB.
              rowdek("RB") = i
              ' Manual price entry is always flagged 0 here.
              rowdek("RucniUnosCijene") = 0

              deklaracije.Rows.Add(rowdek)

            Next

            ' Identifier rows are queried and added once per item, after its copies, and are never
            ' repeated for each copy.
            Dim dtIdentif = SelectResult("Select IdentifikatoriGrupe.NazivGrupe, Identifikatori.NazivIdent from IdentifikatoriGrupe " & _
                          "inner join Identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe " & _
                          "inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.IDGrupe and Artikli_Identifikatori.IdentID = Identifikatori.IdentID " & _
                          "where Artikli_Identifikatori.IDArtikla = " & dt.Rows(i)("ID") & " and IdentifikatoriGrupe.IDGrupe = 4", Nothing, True)

            For k = 0 To dtIdentif.Rows.Count - 1
              Dim rowIdent = deklaracijeIdent.NewRow()

              rowIdent("NazivGrupe") = dtIdentif.Rows(k).Item("NazivGrupe")
              rowIdent("NazivIdent") = dtIdentif.Rows(k).Item("NazivIdent")
              rowIdent("RB") = i

              deklaracijeIdent.Rows.Add(rowIdent)
            Next

end_this_loop:

          Next

          ' The identifier table must be bound to the named subreport and the copy table to the
          ' main report. A subreport name that does not match throws into the outer Catch.
          rptDekl6.Subreports("subrptDeklaracija6Ident").SetDataSource(deklaracijeIdent)
          rptDekl6.SetDataSource(deklaracije)

          rptDekl6.SetParameterValue("NazivKorisnika", mNazivKorisnika)
          frmCR.CrystalReportViewer1.ReportSource = rptDekl6
          frmCR.WindowState = FormWindowState.Maximized
          frmCR.Show()


          Exit Select

        Case 7

          Dim komande As String = ""

          ' This inner Try catches label-printer failures separately, so an error stops the
          ' remaining items but labels already sent stay printed. The user then sees a
          ' printer-specific message instead of the generic one.
          Try

            If dt.Rows.Count > 0 Then


              Dim dt_existingPrice As DataTable = Nothing
              Dim dtIdent As DataTable = Nothing


              ' One label job is built and sent for each item.
              For i = 0 To dt.Rows.Count - 1


                Dim nazivSLO As String = ""
                Dim barcodeSLO As String = ""
                Dim velicina As String = ""
                Dim sastav_HR As String = ""
                Dim sastav_SLO As String = ""
                Dim proizvodjac As String = ""
                Dim zemlja As String = ""

                ' mpcSLO is reset for each item, so an item without a price row prints 0.00 EUR.
                ' The string fields start empty because they are declared inside the loop.
                mpcSLO = 0

                ' The LEFT JOINs with IDDrzave = 2 fetch the alternate-country name and
                ' composition. The subquery takes the MPC from the calculation with the latest
                ' DatumZaklj (TOP 1 ordered descending). ISNULL turns every missing value into an
                ' empty string or 0.
                dt_existingPrice = SelectResult("Select Sifra,ISNULL(kd.mpcSLO,0) mpcSLO,isnull(p.naziv,'') proizvodjac,isnull(z.Naziv,'') ZemljaPodrijetla,isnull(adrz.naziv,'') nazivSLO ," & _
                                                "isnull(sas.naziv,'') sastav_HR,isnull(sasd.naziv,'') sastav_SLO " & _
                                                "from Artikli a " & _
                                                  "left JOIN artikli_drzave adrz on a.id=adrz.idartikla and adrz.iddrzave=2 " & _
                                                  "left JOIN artikli_dodatno ad on a.id=ad.idartikla " & _
                                                  "left JOIN Sastav sas on ad.SastavID=sas.id " & _
                                                  "left JOIN Sastav_drzave sasd on sas.id=sasd.id and sasd.iddrzave=2 " & _
                                                  "left JOIN proizvodjac p on ad.ProizvodjacID=p.ID " & _
                                                  "left JOIN ZemljaPodrijetla z on ad.ZemljaPodrijetlaID=z.ID " & _
                                                  "left JOIN (SELECT TOP 1 mpc mpcSLO,idartikla  FROM KalkulacijeS_Drzave kd LEFT JOIN dbo.KalkulacijeG kg ON kd.id=kg.id WHERE kd.IDartikla=" & dt.Rows(i)("id") & " AND kd.IDDrzave =2 ORDER BY kg.DatumZaklj DESC ) kd ON a.id=kd.idartikla " & _
                                                "where a.ID=" & dt.Rows(i)("id"), Nothing, True)

                ' When the article row is missing, all label fields stay empty.
                If dt_existingPrice.Rows.Count > 0 Then
                  barcodeSLO = dt_existingPrice.Rows(0)("Sifra")
                  proizvodjac = dt_existingPrice.Rows(0)("proizvodjac")
                  zemlja = dt_existingPrice.Rows(0)("ZemljaPodrijetla")
                  nazivSLO = dt_existingPrice.Rows(0)("nazivSLO")
                  mpcSLO = dt_existingPrice.Rows(0)("mpcSLO")
                  sastav_HR = dt_existingPrice.Rows(0)("sastav_HR")
                  sastav_SLO = dt_existingPrice.Rows(0)("sastav_SLO")
                End If


                ' Only the first identifier of group 4 is used, as the size line on the label.
                dtIdent = SelectResult("Select IdentifikatoriGrupe.NazivGrupe, Identifikatori.NazivIdent from IdentifikatoriGrupe " & _
                                              "inner join Identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe " & _
                                              "inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.IDGrupe " & _
                                              "and Artikli_Identifikatori.IdentID = Identifikatori.IdentID " & _
                                              "where Artikli_Identifikatori.IDArtikla = " & dt.Rows(i)("ID") & " and IdentifikatoriGrupe.IDGrupe = 4", Nothing, True)


                If dtIdent.Rows.Count > 0 Then
                  velicina = dtIdent.Rows(0)("NazivIdent")
                End If

                komande = ""

                ' The command string holds two blocks. The first ^XA...^XZ sets printer
                ' configuration, and the second is the label itself. Composition longer than 50
                ' characters is split across two lines, so a 70-character text prints 50 and then
                ' 20. The cash prices are 80% of the list prices, so 100.00 prints as 80.00. The
                ' barcode receives the first 12 EAN digits. ^PQ sets the print quantity to the
                ' item's Kolicina, so copies come from the printer rather than from repeated jobs.
                komande = "^XA" & vbNewLine & _
    "^SZ2^JMA" & vbNewLine & _
    "^MCY^PMN" & vbNewLine & _
    "^PW490" & vbNewLine & _
    "~JSN" & vbNewLine & _
    "^JZY" & vbNewLine & _
    "^LH0,0^LRN" & vbNewLine & _
    "^XZ" & vbNewLine & _
    "^XA" & vbNewLine & _
    "^FT3,75" & vbNewLine & _
    "^CI31" & vbNewLine & _
    "^A0,20,20" & vbNewLine & _
    "^FDŠifra artikla/artikel : " & barcodeSLO & "^FS" & vbNewLine & _
    "^FT3,95" & vbNewLine & _
    "^A0,20,20" & vbNewLine & _
    "^FDArtikal/Artikel : ^FS" & vbNewLine & _
    "^A@N,25,25,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,125" & vbNewLine & _
    "^FD" & dt.Rows(i)("naziv") & "^FS" & vbNewLine & _
    "^A@N,25,25,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,155" & vbNewLine & _
    "^FD" & nazivSLO & "^FS" & vbNewLine & _
    "^A0,20,20" & vbNewLine & _
    "^FT3,180" & vbNewLine & _
    "^FDVeličina/velikost: ^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,195" & vbNewLine & _
    "^FD" & velicina & "^FS" & vbNewLine & _
    "^A0,15,15" & vbNewLine & _
    "^FT3,210" & vbNewLine & _
    "^FDUvoznik za HR:^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,225" & vbNewLine & _
    "^FDPrimjer d.o.o. Primjerna ulica 1  10000 Grad, Hrvatska ^FS" & vbNewLine & _
    "^A0,15,15" & vbNewLine & _
    "^FT3,240" & vbNewLine & _
    "^FDUvoznik za SLO:^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,255" & vbNewLine & _
    "^FDPrimjer d.o.o. , Primerna ulica 1 1000 Mesto, Slovenija ^FS" & vbNewLine & _
    "^A0,15,15" & vbNewLine & _
    "^FT3,270" & vbNewLine & _
    "^FDProizvođač/Izdelovalec:^FS" & vbNewLine & _
    "^A@N,12,12,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,285" & vbNewLine & _
    "^FD" & proizvodjac & "^FS" & vbNewLine & _
    "^A0,15,15" & vbNewLine & _
    "^FT3,300" & vbNewLine & _
    "^FDDobavitelj za SLO:^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,315" & vbNewLine & _
    "^FDPrimjer d.o.o. Primjerna ulica 1  10000 Grad, Hrvatska ^FS" & vbNewLine & _
    "^A0,15,15" & vbNewLine & _
    "^FT3,335" & vbNewLine & _
    "^FDZemlja podrijelta/porekla:^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT175,335" & vbNewLine & _
    "^FD" & zemlja & "^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,350" & vbNewLine & _
    "^FDSirovinski sastav se nalazi na ušivnoj etiketi^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,365" & vbNewLine & _
    "^FDSurovinski sestav se nahaja na vsivni etiketi^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,380" & vbNewLine & _
    "^FDZnakovi održavanja se nalaze na ušivnoj etiketi^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,395" & vbNewLine & _
    "^FDVzdrževanje označeno na vsivni etiketi ^FS" & vbNewLine & _
    "^A@N,15,13,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,410" & vbNewLine & _
    "^FDSkupljanje \krčenje:dužina\po dolžini do 2%, širina\po širini do 2% ^FS" & vbNewLine & _
    "^A0,15,15" & vbNewLine & _
    "^FT3,425" & vbNewLine & _
    "^FDSirovinski sastav:^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,440" & vbNewLine & _
    "^FD" & Microsoft.VisualBasic.Left(sastav_HR, 50) & "^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,455" & vbNewLine & _
    "^FD" & If(sastav_HR?.Length > 50, Microsoft.VisualBasic.Right(sastav_HR, sastav_HR.Length - 50), "") & "^FS" & vbNewLine & _
    "^A0,15,15" & vbNewLine & _
    "^FT3,470" & vbNewLine & _
    "^FDSurovinski sestav:^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,485" & vbNewLine & _
    "^FD" & Microsoft.VisualBasic.Left(sastav_SLO, 50) & "^FS" & vbNewLine & _
    "^A@N,15,15,E:ARIALNAR.FNT" & vbNewLine & _
    "^FT3,500" & vbNewLine & _
    "^FD" & If(sastav_SLO?.Length > 50, Microsoft.VisualBasic.Right(sastav_SLO, sastav_SLO.Length - 50), "") & "^FS" & vbNewLine & _
    "^AS" & vbNewLine & _
    "^FT20,530" & vbNewLine & _
    "^FD HR  " & Format(dt.Rows(i)("mpc"), "#,##0.00").PadLeft(11) & "   KN^FS" & vbNewLine & _
    "^FT20,535" & vbNewLine & _
    "^GB75,38,2^FS" & vbNewLine & _
    "^AS" & vbNewLine & _
    "^FT20,570" & vbNewLine & _
    "^FD SLO " & Format(mpcSLO, "#,##0.00").PadLeft(11) & " EUR^FS" & vbNewLine & _
    "^FT20,575" & vbNewLine & _
    "^GB75,38,2^FS" & vbNewLine & _
    "^FO20,610" & vbNewLine & _
    "^BY3^BEN,60,Y,N^FD" & Mid(dt.Rows(i)("ean"), 1, 12) & "^FS" & vbNewLine & _
    "^FO5,740" & vbNewLine & _
    "^GB300,0,1^FS" & vbNewLine & _
    "^A0,30,30" & vbNewLine & _
    "^FT3,810" & vbNewLine & _
    "^FDna GOTOVINU / GOTOVINO ^FS" & vbNewLine & _
    "^AT" & vbNewLine & _
    "^FT100,850" & vbNewLine & _
    "^FD -20% ^FS" & vbNewLine & _
    "^AT" & vbNewLine & _
    "^FT3,920" & vbNewLine & _
    "^FD HR  " & Format(dt.Rows(i)("mpc") * 0.8, "#,##0.00").PadLeft(11) & "   KN^FS" & vbNewLine & _
    "^FT3,925" & vbNewLine & _
    "^GB80,43,2^FS" & vbNewLine & _
    "^AT0" & vbNewLine & _
    "^FT3,970" & vbNewLine & _
    "^FD SLO " & Format(Convert.ToDouble(mpcSLO) * 0.8, "#,##0.00").PadLeft(11) & " EUR^FS" & vbNewLine & _
    "^FT3,975" & vbNewLine & _
    "^GB80,43,2^FS" & vbNewLine & _
    "^PQ" & dt.Rows(i)("kolicina").ToString & ",0,1,Y" & vbNewLine & _
    "^XZ "


                ' The target printer name comes from the LabelPrinter setting, which defaults to
                ' an empty string.
                RawPrinterHelper.SendStringToPrinter(GetSetting("Bratenex", "OM", "LabelPrinter", ""), komande)
                ' The loop waits two seconds after each item's job before building the next one.
                Threading.Thread.Sleep(2000)

              Next

            End If


            poruka_radim(True, "", "")

          Catch ex As Exception
            poruka_radim(True, "", "")
            ' The error is reported here and then swallowed, so execution continues past End
            ' Select as after a normal print.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4000, "GREŠKA PRI ISPISU NA LABEL PRINTER") & vbNewLine & vbNewLine & ex.Message, ml_string(4001, "IMPORT KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
          End Try

      End Select

      poruka_radim(True, "", "")

    Catch ex As Exception
      ' Any failure outside the type 7 block ends here, including SQL errors, bad margin files and
      ' report binding errors.
      poruka_radim(True, "", "")
      XtraMessageBox.Show(ex.Message, ml_string(4187, "ISPIS DEKLARACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

End Class
