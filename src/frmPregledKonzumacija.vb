' Lists consumption lines for a date range, grouped by reservation, article, price, room and
' guest, and filtered by cost centre (MT), hotel room and a paid or unpaid choice. Load fills both
' combo boxes, each with an extra row whose value 0 means "no filter", and presets the dates to
' the current month. btnPrikazi picks one of eight SQL strings from the three filters, binds the
' result to the grid and totals its Iznos column. btnIspis sends the grid's current DataSource to
' a Crystal report, so it prints whatever the last btnPrikazi call loaded.
Imports System.Data.OracleClient
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports SmartOffice.modSmartOffice
Imports SmartOffice.MLString
Imports SmartOffice.mod_style

Public Class frmPregledKonzumacija

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledKonzumacija_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The UNION adds one row with MT 0 that btnPrikazi reads as "all cost centres". UNION
        ' removes duplicates, so that row appears once although it is selected for every MT row.
        ' If MT has no rows at all, the extra row is missing too.
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Only the room list is guarded. A failure here shows a message and leaves cboSobe
        ' unbound, while an error in the MT query above escapes the Load handler.
        Try
            Dim dtSobe As DataTable = Nothing
            ' As with MT, the 0 row stands for all rooms. The list is ordered by the room label
            ' text, so where the extra row sits depends on how that text sorts.
            dtSobe = SelectResult("select Hotel_smjestaj.ID as IDSobe, Hotel_Smjestaj.Oznaka as NazivSobe from Hotel_Smjestaj UNION SELECT 0 as IDSobe, 'SVE HOTELSKE SOBE' as NazivSobe from Hotel_Smjestaj order by Oznaka", Nothing, True)
            cboSobe.DataSource = dtSobe
            cboSobe.DisplayMember = "NazivSobe"
            cboSobe.ValueMember = "IDSobe"
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5014, "GREŠKA PRI UČITAVANJU HOTELSKIH SOBA") & vbNewLine & vbNewLine & ex.Message, ml_string(5015, "PREGLED KONZUMACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        ' The first day of the current month.
        dtpDatumOd.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, 1)
        ' DaysInMonth gives the last day of the month, for example 30 for a 30-day month, so the
        ' default range covers the whole current month.
        dtpDatumDo.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month))

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Try
            ' The busy indicator is shown before the query and hidden at the end. It sits in an
            ' empty Try so a failure there cannot block the query, and DoEvents lets the form
            ' repaint before the query blocks the UI thread.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try


        Dim mSQL As String = ""

        ' Each branch matches one combination of "all cost centres" (0), "all rooms" (0) and the
        ' paid or unpaid radio button. If neither radio button is checked, no branch matches and
        ' mSQL stays empty.
        If cboMT.SelectedValue = 0 And cboSobe.SelectedValue = 0 And rbNaplaceno.Checked = True Then

            ' Paid lines require BrRacunaRecepcije<>0, MT=0, Kasa=99999999 and
            ' HotelRezervacijaID<>0. This branch alone computes Iznos from quantity, price and
            ' both discounts. For example, 2 × 10.00 with a 10% line discount and a 5% header
            ' discount gives 20 × 0.9 × 0.95 = 17.10. The upper bound carries 23:59:59 so the
            ' whole last day is included.
            mSQL = " SELECT H_Glava.IDRezervacije, H_Stavke.NazivArtikla, sum(H_Stavke.Kolicina) as Kolicina, " & _
            " H_Stavke.MPC, sum(H_Stavke.Kolicina*H_Stavke.MPC*(1-H_Stavke.Popust/100)*(1-H_Glava.Popust/100))as Iznos, H_Glava.NazivSobe, H_Stavke.ImeGosta  FROM H_Glava INNER JOIN " & _
            " H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
            " WHERE H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
            " and H_Glava.BrRacunaRecepcije <> 0 and MT=0 and Kasa=99999999 and H_Glava.HotelRezervacijaID <> 0 " & _
            " group by H_Glava.IDRezervacije, H_Stavke.NazivArtikla,H_Stavke.MPC, H_Glava.NazivSobe, H_Stavke.ImeGosta "

        ElseIf cboMT.SelectedValue = 0 And cboSobe.SelectedValue = 0 And rbNeNaplaceno.Checked = True Then

            ' Unpaid lines are those with BrRacunaRecepcije = 0 and HotelRezervacijaID = 0. This
            ' branch has no MT or Kasa condition and sums the stored line Iznos.
            mSQL = " SELECT H_Glava.IDRezervacije, H_Stavke.NazivArtikla, sum(H_Stavke.Kolicina)as Kolicina, " & _
           " H_Stavke.MPC, sum(H_Stavke.Iznos)as Iznos, H_Glava.NazivSobe, H_Stavke.ImeGosta  FROM H_Glava INNER JOIN " & _
           " H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
           " WHERE H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
           " and H_Glava.BrRacunaRecepcije = 0 and H_Glava.HotelRezervacijaID = 0 " & _
           " group by H_Glava.IDRezervacije, H_Stavke.NazivArtikla,H_Stavke.MPC, H_Glava.NazivSobe, H_Stavke.ImeGosta "

        ElseIf cboMT.SelectedValue = 0 And cboSobe.SelectedValue <> 0 And rbNaplaceno.Checked = True Then

            ' Same paid conditions as above, restricted to the chosen room by IDSobe. It sums the
            ' stored Iznos rather than computing it.
            mSQL = " SELECT H_Glava.IDRezervacije, H_Stavke.NazivArtikla, sum(H_Stavke.Kolicina)as Kolicina, " & _
           " H_Stavke.MPC, sum(H_Stavke.Iznos)as Iznos, H_Glava.NazivSobe, H_Stavke.ImeGosta  FROM H_Glava INNER JOIN " & _
           " H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
           " WHERE H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
           " and H_Glava.BrRacunaRecepcije<>0 and MT=0 and Kasa=99999999 and H_Glava.HotelRezervacijaID<>0 " & _
           " and H_Glava.IDSobe=" & cboSobe.SelectedValue & " group by H_Glava.IDRezervacije, H_Stavke.NazivArtikla,H_Stavke.MPC, H_Glava.NazivSobe, H_Stavke.ImeGosta "

        ElseIf cboMT.SelectedValue = 0 And cboSobe.SelectedValue <> 0 And rbNeNaplaceno.Checked = True Then

            ' Unpaid conditions restricted to the chosen room by IDSobe.
            mSQL = " SELECT H_Glava.IDRezervacije, H_Stavke.NazivArtikla, sum(H_Stavke.Kolicina)as Kolicina, " & _
           " H_Stavke.MPC, sum(H_Stavke.Iznos)as Iznos, H_Glava.NazivSobe, H_Stavke.ImeGosta  FROM H_Glava INNER JOIN " & _
           " H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
           " WHERE H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
           " and H_Glava.BrRacunaRecepcije = 0 and H_Glava.HotelRezervacijaID = 0 " & _
           " and H_Glava.IDSobe=" & cboSobe.SelectedValue & " group by H_Glava.IDRezervacije, H_Stavke.NazivArtikla,H_Stavke.MPC, H_Glava.NazivSobe, H_Stavke.ImeGosta "

        ElseIf cboMT.SelectedValue <> 0 And cboSobe.SelectedValue = 0 And rbNaplaceno.Checked = True Then

            ' Uses the same WHERE conditions as the all-rooms paid branch, summing the stored
            ' Iznos.
            mSQL = " SELECT H_Glava.IDRezervacije, H_Stavke.NazivArtikla, sum(H_Stavke.Kolicina)as Kolicina, " & _
               " H_Stavke.MPC, sum(H_Stavke.Iznos)as Iznos, H_Glava.NazivSobe, H_Stavke.ImeGosta  FROM H_Glava INNER JOIN " & _
               " H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
               " WHERE H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
               " and H_Glava.BrRacunaRecepcije<>0 and MT=0 and Kasa=99999999 and H_Glava.HotelRezervacijaID<>0 " & _
               " group by H_Glava.IDRezervacije, H_Stavke.NazivArtikla,H_Stavke.MPC, H_Glava.NazivSobe, H_Stavke.ImeGosta "

        ElseIf cboMT.SelectedValue <> 0 And cboSobe.SelectedValue = 0 And rbNeNaplaceno.Checked = True Then

            ' Unpaid conditions restricted to the chosen cost centre through H_Glava.MT.
            mSQL = " SELECT H_Glava.IDRezervacije, H_Stavke.NazivArtikla, sum(H_Stavke.Kolicina)as Kolicina, " & _
          " H_Stavke.MPC, sum(H_Stavke.Iznos)as Iznos, H_Glava.NazivSobe, H_Stavke.ImeGosta  FROM H_Glava INNER JOIN " & _
          " H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
          " WHERE H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
          " and H_Glava.BrRacunaRecepcije = 0 and H_Glava.HotelRezervacijaID = 0 " & _
          " AND H_Glava.MT=" & cboMT.SelectedValue & " group by H_Glava.IDRezervacije, H_Stavke.NazivArtikla,H_Stavke.MPC, H_Glava.NazivSobe, H_Stavke.ImeGosta "

        ElseIf cboMT.SelectedValue <> 0 And cboSobe.SelectedValue <> 0 And rbNaplaceno.Checked = True Then

            ' Uses the same WHERE conditions as the room-only paid branch.
            mSQL = " SELECT H_Glava.IDRezervacije, H_Stavke.NazivArtikla, sum(H_Stavke.Kolicina)as Kolicina, " & _
          " H_Stavke.MPC, sum(H_Stavke.Iznos)as Iznos, H_Glava.NazivSobe, H_Stavke.ImeGosta  FROM H_Glava INNER JOIN " & _
          " H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
          " WHERE H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
          " and H_Glava.BrRacunaRecepcije<>0 and MT=0 and Kasa=99999999 and H_Glava.HotelRezervacijaID<>0 " & _
          " and H_Glava.IDSobe=" & cboSobe.SelectedValue & " group by H_Glava.IDRezervacije, H_Stavke.NazivArtikla,H_Stavke.MPC, H_Glava.NazivSobe, H_Stavke.ImeGosta "

        ElseIf cboMT.SelectedValue <> 0 And cboSobe.SelectedValue <> 0 And rbNeNaplaceno.Checked = True Then

            ' Unpaid conditions restricted to both the chosen room and the chosen cost centre.
            mSQL = " SELECT H_Glava.IDRezervacije, H_Stavke.NazivArtikla, sum(H_Stavke.Kolicina)as Kolicina, " & _
         " H_Stavke.MPC, sum(H_Stavke.Iznos)as Iznos, H_Glava.NazivSobe, H_Stavke.ImeGosta  FROM H_Glava INNER JOIN " & _
         " H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
         " WHERE H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
         " and H_Glava.BrRacunaRecepcije = 0 and H_Glava.HotelRezervacijaID = 0 " & _
         " and H_Glava.IDSobe=" & cboSobe.SelectedValue & " AND H_Glava.MT=" & cboMT.SelectedValue & " group by H_Glava.IDRezervacije, " & _
         "H_Stavke.NazivArtikla,H_Stavke.MPC, H_Glava.NazivSobe, H_Stavke.ImeGosta "

        End If

        ' Grid columns come from the query aliases. The alias Iznos must stay, because the
        ' totalling loop below and the report both read that column.
        Dim dt As DataTable = SelectResult(mSQL, Nothing, True)
        dgvPregledKonzumacija.DataSource = dt


        Dim Iznos As Decimal = 0
        If dgvPregledKonzumacija.RowCount > 0 Then

            ' Adds the Iznos cell of each grid row into a single total.
            For i = 0 To dgvPregledKonzumacija.RowCount - 1
                Iznos = Iznos + dgvPregledKonzumacija.Rows(i).Cells("Iznos").Value
            Next
        End If
        ' A NumericUpDown throws if the value lies outside its Minimum and Maximum, so the total
        ' must fit the range set on nudUkupno.
        nudUkupno.Value = Iznos

        ' This call is not reached if the query or the totalling throws, because this handler has
        ' no Try around that work.
        poruka_radim(True, "", "")

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim nazivDokumenta As String

            'definicija izvora podataka za report
            Dim rptD As New rptPregledKonzumacija

            ' The title follows the radio button at print time, which may differ from the choice
            ' used when the grid was last filled.
            If rbNaplaceno.Checked = True Then
                nazivDokumenta = ml_string(5016, "NAPLAĆENE KONZUMACIJE")
            Else
                nazivDokumenta = ml_string(5017, "NE NAPLAĆENE KONZUMACIJE")

            End If

            ' The report reads the same DataTable the grid shows. If btnPrikazi has not run,
            ' DataSource is Nothing.
            rptD.SetDataSource(dgvPregledKonzumacija.DataSource)

            ' The viewer gets the report before its parameters are set. All parameters are filled
            ' before frmCR.Show below.
            frmCR.CrystalReportViewer1.ReportSource = rptD

            ' Parameteri 
            rptD.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            ' Each parameter name must match one defined in rptPregledKonzumacija. The ml_string
            ' values are label texts for the report layout.
            rptD.SetParameterValue("mSoba", ml_string(6535, "Soba:"))
            rptD.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rptD.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rptD.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            rptD.SetParameterValue("mMPC", ml_string(118, "MPC"))
            rptD.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rptD.SetParameterValue("mRezervacija", ml_string(6536, "REZERVACIJA :"))
            rptD.SetParameterValue("mSoba2", ml_string(6535, "Soba:"))
            rptD.SetParameterValue("mGost", ml_string(6537, "Gost:"))
            rptD.SetParameterValue("mUkupnoRezervacija", ml_string(6403, "Ukupno rezervacija:"))
            rptD.SetParameterValue("mSveukupno", ml_string(6538, "Sveukupno:"))
            rptD.SetParameterValue("NaslovDokumenta", ml_string(5015, "PREGLED KONZUMACIJA"))

            ' Company header details come from module-level variables rather than from this form.
            rptD.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptD.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptD.SetParameterValue("Tel", mTelefon)
            rptD.SetParameterValue("Fax", mFax)
            rptD.SetParameterValue("Ziro", mZiro)
            rptD.SetParameterValue("MB", mOIB)

            ' Textovi
            rptD.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptD.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptD.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptD.SetParameterValue("mMB", ml_string(15, "OIB:"))

            rptD.SetParameterValue("MT", cboMT.Text)
            rptD.SetParameterValue("Soba", cboSobe.Text)
            ' Builds a footer line from the application version (major.minor.build), machine name,
            ' user name and the current time.
            rptD.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))


            ' The dates are passed as DateTime values, not formatted text, so the report controls
            ' how they are shown.
            rptD.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rptD.SetParameterValue("DatumDo", dtpDatumDo.Value)
            rptD.SetParameterValue("StatusDokumenta", nazivDokumenta)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' Hides the busy indicator before the error message so the form does not stay in the
            ' busy state.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(5015, "PREGLED KONZUMACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboSobe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSobe.GotFocus

    End Sub

    Private Sub cboSobe_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSobe.LostFocus

    End Sub

    Private Sub cboSobe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSobe.SelectedIndexChanged

    End Sub

    Private Sub rbNeNaplaceno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNeNaplaceno.CheckedChanged

    End Sub

    ''' <summary>
    ''' Runs the designer setup first so the controls exist before the background colour is applied.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)    ' boja pozadine

        ' Localizer.Active is shared by all DevExpress editors, so this swaps their built-in texts
        ' for the whole application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
