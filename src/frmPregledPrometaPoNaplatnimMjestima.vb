' Builds a per-till turnover summary for a chosen date range and can print it as a Crystal report.
' The Prikazi handler reads a list of tills (or, in hotel mode, a single reception row). For each
' one it queries payment totals by payment kind and a summed NC, then fills an in-memory DataTable
' shown in grid dg1. The Ispis handler passes that same table, unchanged, to the report, so
' Prikazi must have run first for the print to contain data. The load handler sets the default
' period and decides whether the hotel checkbox is offered.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmPregledPrometaPoNaplatnimMjestima
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one output row per row of dt1. The columns defined here form the table that
    ''' btnIspis_Click later hands to the report, so renaming or retyping any of them changes what
    ''' the report receives.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Try
            ' poruka_radim is called with False before the work, and with True at the end and in
            ' the Catch. DoEvents lets the form repaint before the long queries start.
            Call poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
            Call poruka_radim(True, "", "")
        End Try

        Dim dt1 As DataTable = Nothing

        Dim dtX As New DataTable

        Dim VrijednostiMT() As Decimal

        Dim dc1 As New DataColumn("MT", GetType(System.Int32))
        Dim dc2 As New DataColumn("NazivMT", GetType(System.String))
        Dim dc3 As New DataColumn("Kasa", GetType(System.Int32))
        Dim dc4 As New DataColumn("NazivBrivovik", GetType(System.String))
        Dim dc5 As New DataColumn("Gotovina", GetType(System.Decimal))
        Dim dc6 As New DataColumn("Kartice", GetType(System.Decimal))
        Dim dc7 As New DataColumn("Virman", GetType(System.Decimal))
        Dim dc8 As New DataColumn("Repka", GetType(System.Decimal))
        Dim dc9 As New DataColumn("Ostalo", GetType(System.Decimal))
        Dim dc10 As New DataColumn("Ukupno", GetType(System.Decimal))
        Dim dc11 As New DataColumn("NC", GetType(System.Decimal))

        dtX.Columns.Add(dc1) 'MT
        dtX.Columns.Add(dc2) 'NazivMT
        dtX.Columns.Add(dc3) 'Kasa
        dtX.Columns.Add(dc4) 'NazivBrivovik
        dtX.Columns.Add(dc5) 'Gotovina
        dtX.Columns.Add(dc6) 'Kartice
        dtX.Columns.Add(dc7) 'Virman
        dtX.Columns.Add(dc8) 'Repka
        dtX.Columns.Add(dc9) 'Ostalo
        dtX.Columns.Add(dc10) 'Ukupno
        dtX.Columns.Add(dc11) 'NC


        Dim NoviRed As DataRow

        Dim i As Integer
        Dim j As Integer


        If chkHotel.Checked Then

            ' Hotel mode uses a constant row with MT 0 and Kasa 99999999, the same values the
            ' hotel queries filter on; the MT table supplies only a NazivMT. The loop keeps just
            ' the first row, so one report line results, and an empty MT table gives no rows at
            ' all.
            dt1 = SelectResult("Select 0 as MT, MT.NazivMT, 99999999 as BrBrivovik, 'Recepcija' as NazivBrivovik from MT", Nothing, True)
            Do While dt1.Rows.Count > 1
                dt1.Rows.RemoveAt(dt1.Rows.Count - 1)
            Loop


        Else
            ' Only tills belonging to active MT entries are listed, ordered by NazivMT. A till
            ' with no sales in the period still gets a row, filled with zeros.
            dt1 = SelectResult("Select MT.MT, MT.NazivMT, Brivovik.BrBrivovik, Brivovik.NazivBrivovik from MT INNER JOIN Brivovik on MT.MT=Brivovik.MT where MT.Aktivan=1 order by MT.NazivMT", Nothing, True)

        End If

        Dim dt2 As DataTable
        Dim dt3 As DataTable


        ' Slots 0 to 6 are indexed directly by VrstePlacanja.Vrsta, so every Vrsta returned by dt2
        ' must lie in that range.
        ReDim VrijednostiMT(6)

        dt2 = Nothing

        ' za sve aktivne brivovik u sustavu 
        For i = 0 To dt1.Rows.Count - 1

            ' inicijaliziramo niz vrijednosti MT
            For j = 0 To 6
                ' Reset for each till, since a payment kind with no payments returns no row from
                ' dt2 and would otherwise keep the previous till's amount.
                VrijednostiMT(j) = 0
            Next


            ' The hotel queries ignore the row index and filter on the fixed MT 0 and Kasa
            ' 99999999, plus a non-zero HotelRezervacijaID. Both branches bound Datum from the
            ' start of dtpOd's day to 23:59:59 of dtpDo's day, so the end day is included.
            If chkHotel.Checked Then


                ' provjeravamo za svaki MT koliko ima naplata po kojim vrstama placanja
                dt2 = SelectResult("Select VrstePlacanja.Vrsta, sum (Iznos) as Uk" & _
                                    " from H_Glava INNER JOIN H_Placanja  on H_Glava.ID=H_Placanja.ID" & _
                                    " INNER JOIN VrstePlacanja  on H_Placanja.IDPlacanja=VrstePlacanja.ID " & _
                                    " where H_Glava.MT=0 and H_Glava.Kasa=99999999 and H_Glava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' and H_Glava.HotelRezervacijaID <> 0 group by VrstePlacanja.Vrsta", Nothing, True)


                ' provjeravamo za svaki MT kolika je nabavna cijena 
                dt3 = SelectResult(" Select SUM(X.UkNC) as UK from " & _
                                        " (Select Sum(Kolicina*NC) as UkNC from H_Stavke inner join H_Glava on H_Stavke.ID=H_Glava.ID " & _
                                        " where H_Glava.MT=0 and H_Glava.Kasa=99999999 and H_Glava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' and H_Glava.HotelRezervacijaID <> 0 group by H_Stavke.IDartikla )X", Nothing, True)

            Else

                ' provjeravamo za svaki MT koliko ima naplata po kojim vrstama placanja
                dt2 = SelectResult("Select VrstePlacanja.Vrsta, sum (Iznos) as Uk" & _
                                      " from MprGlava INNER JOIN MPRPlacanja  on MprGlava.ID=MprPlacanja.ID" & _
                                      " INNER JOIN VrstePlacanja  on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                      " where mprglava.MT=" & dt1.Rows(i).Item("MT") & " and MprGlava.Kasa=" & dt1.Rows(i).Item("BrBrivovik") & " and MprGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & _
                                      "'" & " and VrstePlacanja.Vrsta <> 4 and VrstePlacanja.Vrsta <> 5 " & _
                                      " group by VrstePlacanja.Vrsta", Nothing, True)


                ' provjeravamo za svaki MT kolika je nabavna cijena 
                dt3 = SelectResult(" Select SUM(X.UkNC) as UK from " & _
                                        " (Select Sum(Kolicina*NC) as UkNC from MPRStavke inner join MPRGlava on MPRStavke.ID=MPRGlava.ID " & _
                                        " where mprglava.MT=" & dt1.Rows(i).Item("MT") & " and MprGlava.Kasa=" & dt1.Rows(i).Item("BrBrivovik") & " and MprGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                        " group by MPRStavke.IDartikla )X", Nothing, True)

            End If

            ' punimo vrijednosti apsolutno po vrstama placanja pa kasnije definiramo po njihovim distinct ID brojevima i pune se vrijednosti
            For j = 0 To dt2.Rows.Count - 1
                ' GROUP BY Vrsta yields one row per kind, so each slot is written at most once.
                ' Kinds 4 and 5 are excluded from the store query; in hotel mode they can arrive
                ' but are never copied into the row.
                VrijednostiMT(CInt(dt2.Rows(j).Item("Vrsta"))) = CDec(dt2.Rows(j).Item("Uk"))
            Next


            NoviRed = dtX.NewRow
            NoviRed("MT") = dt1.Rows(i).Item("MT")
            NoviRed("NazivMT") = dt1.Rows(i).Item("NazivMT")

            NoviRed("Kasa") = dt1.Rows(i).Item("BrBrivovik")
            NoviRed("NazivBrivovik") = dt1.Rows(i).Item("NazivBrivovik")

            ' Slot order differs from column order: slot 2 goes to Repka and slot 3 to Virman.
            ' Example: kinds 0 = 100, 1 = 50 and 3 = 30 give Gotovina 100, Kartice 50, Virman 30
            ' and Ukupno 180. An amount in slot 4 or 5 is left out of Ukupno.
            NoviRed("Gotovina") = VrijednostiMT(0)
            NoviRed("Kartice") = VrijednostiMT(1)
            NoviRed("Virman") = VrijednostiMT(3)
            NoviRed("Repka") = VrijednostiMT(2)
            NoviRed("Ostalo") = VrijednostiMT(6)
            NoviRed("Ukupno") = VrijednostiMT(0) + VrijednostiMT(1) + VrijednostiMT(2) + VrijednostiMT(3) + VrijednostiMT(6)

            ' dt3 always has one row because of the outer SUM. With no items in the period that
            ' SUM is NULL, and the cell holds DBNull rather than 0.
            NoviRed("NC") = dt3.Rows(0).Item("Uk")
            dtX.Rows.Add(NoviRed)
        Next

        ' Binding the table to the grid here is what makes it available to btnIspis_Click.
        dg1.DataSource = dtX

        Call poruka_radim(True, "", "")

    End Sub


    Private Sub frmPregledPrometaPoNaplatnimMjestima_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default period runs from 1 January of the current year to today.
        dtpOd.Value = DateSerial(Now.Year, 1, 1)
        dtpDo.Value = Now.Date

        chkHotel.Checked = False
        ' The hotel checkbox is shown only when the stored HotelTuristSoft setting is "1". It
        ' always starts unchecked, so store tills are the default.
        If GetSetting("Bratenex", "OM", "HotelTuristSoft", "0") = "1" Then
            chkHotel.Visible = True
        Else
            chkHotel.Visible = False
        End If

    End Sub


    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            Call poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
            Call poruka_radim(True, "", "")
        End Try

        Try
            ' The report is filled from whatever table the grid holds, without requerying. The Od
            ' and Do parameters, however, are read from the pickers at print time.
            Dim repRepSaldaKonti As New rptPregledPrometaPoNaplatnimMjestima

            repRepSaldaKonti.SetDataSource(dg1.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = repRepSaldaKonti
            ' Captions are passed as report parameters, each obtained from MLString.ml_string with
            ' a numeric key and a default text.
            repRepSaldaKonti.SetParameterValue("NaslovDokumenta", MLString.ml_string(6631, "PREGLED PROMETA PO NAPLATNIM MJESTIMA"))

            repRepSaldaKonti.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            repRepSaldaKonti.SetParameterValue("mNaplatnoMjesto", MLString.ml_string(6632, "Naplatno mjesto"))
            repRepSaldaKonti.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            repRepSaldaKonti.SetParameterValue("mGotovina", MLString.ml_string(2229, "Gotovina"))
            repRepSaldaKonti.SetParameterValue("mKartice", MLString.ml_string(2230, "Kartice"))
            repRepSaldaKonti.SetParameterValue("mVirman", MLString.ml_string(2029, "Virman"))
            repRepSaldaKonti.SetParameterValue("mReprezentacija", MLString.ml_string(6633, "Reprezentacija"))

            repRepSaldaKonti.SetParameterValue("mUkupno", MLString.ml_string(2063, "Ukupno"))
            repRepSaldaKonti.SetParameterValue("mUkupnoKN", MLString.ml_string(6634, "UKUPNO (kn) :"))
            repRepSaldaKonti.SetParameterValue("mUkupnoP", MLString.ml_string(6635, "UKUPNO   (% ) :"))


            '//OBRAZAC//
            repRepSaldaKonti.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            ' The company header fields come from module-level values that this form does not set.
            repRepSaldaKonti.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            repRepSaldaKonti.SetParameterValue("Tel", mTelefon)
            repRepSaldaKonti.SetParameterValue("Fax", mFax)
            repRepSaldaKonti.SetParameterValue("Ziro", mZiro)
            repRepSaldaKonti.SetParameterValue("MB", mOIB)
            repRepSaldaKonti.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            repRepSaldaKonti.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            repRepSaldaKonti.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            repRepSaldaKonti.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))


            ' rptInfo stamps the print with the program version, computer name, user name and
            ' current time.
            repRepSaldaKonti.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            repRepSaldaKonti.SetParameterValue("Od", dtpOd.Value)
            repRepSaldaKonti.SetParameterValue("Do", dtpDo.Value)
            ' The shared viewer form is maximized and shown only after its ReportSource is set. An
            ' exception anywhere above clears the busy message and shows its text.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            Call poruka_radim(True, "", "")

        Catch ex As Exception
            Call poruka_radim(True, "", "")
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the form colour from postavi_boje and makes a MsgBoxLocalizer the active DevExpress
    ''' localizer for message boxes.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' ml localize 

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer ' prijevod msgboxova

    End Sub
End Class
