' Lists, for each buyer in AdresarEvidencijski, the summed quantity of retail sale items whose
' article is flagged PlaviDizel or LozUlje within a date range, and prints that list through a
' Crystal report. On load, the cost-centre and buyer combo boxes are filled, each with an extra
' row of value 0 that stands for "all", and the dates are set to the current month. The show
' button picks one of eight queries from the three filters, binds the result to the grid and
' totals its Kolicina column into nudUkupno. It also stores the cost-centre text and the dates in
' the form's fields. The print button reads those stored fields and the grid's data source, so a
' show is needed before a print has anything to print.
Imports DevExpress.XtraEditors

Public Class frmPregledPlavogDizela

    ''' <summary>
    ''' Cost-centre display text captured by the last show and printed as the MT parameter, so
    ''' changing the combo afterwards does not change the printed header. It is empty until the
    ''' first show.
    ''' </summary>
    Private mPrikazMT As String = ""
    ''' <summary>
    ''' Period bounds captured by the last show and printed as DatumOd and DatumDo. They hold the
    ''' default Date value until a show has run.
    ''' </summary>
    Private mPrikazOd As Date
    Private mPrikazDo As Date

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report from the grid's current data source, fills every caption and header
    ''' parameter, and opens the shared viewer form frmCR with the result.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' poruka_radim is called with False before the work and with True after it, on both the
        ' success path and the error path. Errors from the False call are swallowed so they cannot
        ' stop the print. DoEvents lets the window repaint before the report is built.
        Try
            poruka_radim(False)
            Application.DoEvents()
        Catch ex As Exception

        End Try


        Dim Status_Dokumenta As String
        Try
            Dim frm As New rptPregledPlavogDizela

            ' The title depends on which radio button is checked at print time, not at show time.
            ' Any state other than PlaviDizel checked falls to the heating-oil title.
            If rbPlaviDizel.Checked = True Then
                Status_Dokumenta = ml_string(5053, "EVIDENCIJA O KUPNJI EURODIZEL-DIZELSKOG GORIVA OBOJENOG PLAVOM BOJOM")
            Else
                Status_Dokumenta = ml_string(5054, "EVIDENCIJA O KUPNJI ULJA ZA LOŽENJE")
            End If


            ' The report prints the rows last loaded by the show button. The cost centre and dates
            ' below are the ones those rows were loaded for; the title is read at print time.
            frm.SetDataSource(dgv.DataSource)
            ' The report is attached to the viewer before its parameters are set. Every parameter
            ' it declares must receive a value before the viewer shows it.
            frmCR.CrystalReportViewer1.ReportSource() = frm

            ' Column and field captions are passed as parameters. Each comes from ml_string with a
            ' numeric key and Croatian default text, so the report layout itself holds no caption
            ' text.
            frm.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            frm.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            frm.SetParameterValue("mImeiPrezime", ml_string(6564, "Ime i prezime / Naziv kupca"))
            frm.SetParameterValue("mOIB", ml_string(69, "OIB"))
            frm.SetParameterValue("mAdresa", ml_string(62, "Adresa"))
            frm.SetParameterValue("mPTT", ml_string(1398, "PTT"))
            frm.SetParameterValue("mGradMjesto", ml_string(2226, "Grad/mjesto"))
            frm.SetParameterValue("mIzdavateljKnjizice", ml_string(2139, "Izdavatelj knjižice"))
            frm.SetParameterValue("mSerBr", ml_string(2140, "Serijski broj knjižice"))
            frm.SetParameterValue("mKolicina", ml_string(446, "Količina"))

            ' The header block for the issuing company is read from the m-prefixed variables used
            ' here. Note that the MB parameter receives mOIB.
            frm.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            frm.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            frm.SetParameterValue("Tel", mTelefon)
            frm.SetParameterValue("Fax", mFax)
            frm.SetParameterValue("Ziro", mZiro)
            frm.SetParameterValue("MB", mOIB)

            frm.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            frm.SetParameterValue("mFax", ml_string(23, "Fax:"))
            frm.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            frm.SetParameterValue("mMB", ml_string(15, "OIB:"))

            frm.SetParameterValue("MT", mPrikazMT)

            ' The footer line joins the application's major, minor and build version numbers with
            ' dots, then adds the machine name, the user name and the current time as dd.MM.yyyy
            ' HH:mm:ss, separated by ", ".
            frm.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & _
              My.Application.Info.Version.Minor & "." & _
              My.Application.Info.Version.Build & _
              ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now(), "dd.MM.yyyy HH:mm:ss"))

            ' These are the dates from the last show, not the pickers' current values, so the
            ' printed period matches the rows in the grid.
            frm.SetParameterValue("DatumOd", mPrikazOd)
            frm.SetParameterValue("DatumDo", mPrikazDo)
            frm.SetParameterValue("StatusDokumenta", Status_Dokumenta)

            ' The viewer opens maximized and non-modally, so this handler returns at once and the
            ' busy indicator is reset straight after.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True)

        Catch ex As Exception
            ' The busy indicator is reset before the message box, so the indicator does not stay
            ' up while the error is displayed.
            poruka_radim(True)
            XtraMessageBox.Show(ex.Message, ml_string(5056, "PREGLED PRODAJE GORIVA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the grid for the chosen cost centre, buyer, period and fuel kind. It then records what
    ''' was loaded for the print button and shows the quantity total.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Try
            poruka_radim(False)
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Dim mSQL As String = ""

        ' Two cost-centre states (0 or a code), times two buyer states, times two fuel kinds, give
        ' eight branches. Each query joins items to their header, the header's Kupac to the buyer
        ' registry, and the item article to Artikli_Dodatno. It sums Kolicina per buyer and orders
        ' by Naziv. The lower bound is the start date at midnight. The upper bound is formatted
        ' with 23:59:59, so sales throughout the whole end day fall inside BETWEEN. If neither
        ' radio button is checked, no branch matches and mSQL stays an empty string.
        If cboMT.SelectedValue = 0 And cboKupci.SelectedValue = 0 And rbPlaviDizel.Checked = True Then
            mSQL = " SELECT AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila, SUM(MPRStavke.Kolicina) as Kolicina from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac inner join Artikli_Dodatno on Artikli_Dodatno.IDArtikla = MPRStavke.IDArtikla where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'  and Artikli_Dodatno.PlaviDizel = 1 group by AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila order by AdresarEvidencijski.Naziv"
        ElseIf cboMT.SelectedValue = 0 And cboKupci.SelectedValue = 0 And rbLozUlje.Checked = True Then
            mSQL = " SELECT AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila, SUM(MPRStavke.Kolicina) as Kolicina from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac inner join Artikli_Dodatno on Artikli_Dodatno.IDArtikla = MPRStavke.IDArtikla where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'  and Artikli_Dodatno.LozUlje = 1 group by AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila order by AdresarEvidencijski.Naziv"
        ElseIf cboMT.SelectedValue = 0 And cboKupci.SelectedValue <> 0 And rbPlaviDizel.Checked = True Then
            mSQL = " SELECT AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila, SUM(MPRStavke.Kolicina) as Kolicina from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac inner join Artikli_Dodatno on Artikli_Dodatno.IDArtikla = MPRStavke.IDArtikla where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & " and Artikli_Dodatno.PlaviDizel = 1" & " and AdresarEvidencijski.ID = " & cboKupci.SelectedValue & " group by AdresarEvidencijski.ID, AdresarEvidencijski.Naziv," & " AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad," & " AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila," & " AdresarEvidencijski.SerijskiBrojKnjiziceVozila" & " order by AdresarEvidencijski.Naziv"
        ElseIf cboMT.SelectedValue = 0 And cboKupci.SelectedValue <> 0 And rbLozUlje.Checked = True Then
            mSQL = " SELECT AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila, SUM(MPRStavke.Kolicina) as Kolicina from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac inner join Artikli_Dodatno on Artikli_Dodatno.IDArtikla = MPRStavke.IDArtikla where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & " and Artikli_Dodatno.LozUlje = 1" & " and AdresarEvidencijski.ID = " & cboKupci.SelectedValue & " group by AdresarEvidencijski.ID, AdresarEvidencijski.Naziv," & " AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad," & " AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila," & " AdresarEvidencijski.SerijskiBrojKnjiziceVozila" & " order by AdresarEvidencijski.Naziv"
        ElseIf cboMT.SelectedValue <> 0 And cboKupci.SelectedValue = 0 And rbPlaviDizel.Checked = True Then
            mSQL = " SELECT AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila, SUM(MPRStavke.Kolicina) as Kolicina from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac inner join Artikli_Dodatno on Artikli_Dodatno.IDArtikla = MPRStavke.IDArtikla where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & " and Artikli_Dodatno.PlaviDizel = 1" & " and MPRGlava.MT = " & cboMT.SelectedValue & " and AdresarEvidencijski.MT = " & cboMT.SelectedValue & " group by AdresarEvidencijski.ID, AdresarEvidencijski.Naziv," & " AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad," & " AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila," & " AdresarEvidencijski.SerijskiBrojKnjiziceVozila" & " order by AdresarEvidencijski.Naziv"
        ElseIf cboMT.SelectedValue <> 0 And cboKupci.SelectedValue = 0 And rbLozUlje.Checked = True Then
            mSQL = " SELECT AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila, SUM(MPRStavke.Kolicina) as Kolicina from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac inner join Artikli_Dodatno on Artikli_Dodatno.IDArtikla = MPRStavke.IDArtikla where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & " and Artikli_Dodatno.LozUlje = 1" & " and MPRGlava.MT = " & cboMT.SelectedValue & " and AdresarEvidencijski.MT = " & cboMT.SelectedValue & " group by AdresarEvidencijski.ID, AdresarEvidencijski.Naziv," & " AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad," & " AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila," & " AdresarEvidencijski.SerijskiBrojKnjiziceVozila" & " order by AdresarEvidencijski.Naziv"
        ElseIf cboMT.SelectedValue <> 0 And cboKupci.SelectedValue <> 0 And rbPlaviDizel.Checked = True Then
            mSQL = " SELECT AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila, SUM(MPRStavke.Kolicina) as Kolicina from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac inner join Artikli_Dodatno on Artikli_Dodatno.IDArtikla = MPRStavke.IDArtikla where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & " and Artikli_Dodatno.PlaviDizel = 1" & " and MPRGlava.MT = " & cboMT.SelectedValue & " and AdresarEvidencijski.MT = " & cboMT.SelectedValue & " and AdresarEvidencijski.ID = " & cboKupci.SelectedValue & " group by AdresarEvidencijski.ID, AdresarEvidencijski.Naziv," & " AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad," & " AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila," & " AdresarEvidencijski.SerijskiBrojKnjiziceVozila" & " order by AdresarEvidencijski.Naziv"
        ElseIf cboMT.SelectedValue <> 0 And cboKupci.SelectedValue <> 0 And rbLozUlje.Checked = True Then
            mSQL = " SELECT AdresarEvidencijski.ID, AdresarEvidencijski.Naziv, AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad, AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila, AdresarEvidencijski.SerijskiBrojKnjiziceVozila, SUM(MPRStavke.Kolicina) as Kolicina from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac inner join Artikli_Dodatno on Artikli_Dodatno.IDArtikla = MPRStavke.IDArtikla where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & " and Artikli_Dodatno.LozUlje = 1" & " and MPRGlava.MT = " & cboMT.SelectedValue & " and AdresarEvidencijski.MT = " & cboMT.SelectedValue & " and AdresarEvidencijski.ID = " & cboKupci.SelectedValue & " group by AdresarEvidencijski.ID, AdresarEvidencijski.Naziv," & " AdresarEvidencijski.PB, AdresarEvidencijski.PTT, AdresarEvidencijski.Grad," & " AdresarEvidencijski.Adresa, AdresarEvidencijski.IzdavateljKnjiziceVozila," & " AdresarEvidencijski.SerijskiBrojKnjiziceVozila" & " order by AdresarEvidencijski.Naziv"
        End If


        Dim dt As DataTable = SelectResult(mSQL)
        dgv.DataSource = dt
        ' These values are captured together with the data source, so a later print describes
        ' exactly this result set.
        mPrikazMT = cboMT.Text
        mPrikazOd = dtpDatumOd.Value
        mPrikazDo = dtpDatumDo.Value

        ' The total adds the Kolicina cell of every grid row as Decimal. For example, rows of
        ' 120.5 and 80 give 200.5. NumericUpDown throws if the total is outside its
        ' Minimum–Maximum range.
        Dim Ukupno As Decimal = 0
        If dgv.RowCount > 0 Then
            For i As Integer = 0 To dgv.RowCount - 1
                Ukupno += dgv.Rows(i).Cells("Kolicina").Value
            Next
        End If
        nudUkupno.Value = Ukupno

        poruka_radim(True)
    End Sub

    ''' <summary>
    ''' Fills both filter combos with an "all" entry preselected and sets the period to the current
    ''' calendar month.
    ''' </summary>
    Private Sub frmPregledPlavogDizela_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The UNION adds a row with MT 0 for "all cost centres". Because UNION removes duplicates,
        ' that row appears once however many rows MT has. Ordering by MT puts 0 before any
        ' positive code, and SelectedIndex 0 then selects it. If the MT table has no rows, the
        ' extra row is not produced either.
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT")
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedIndex = 0


        Try
            Dim dt1 As DataTable = Nothing
            ' The same pattern gives buyer ID 0 as "all buyers". A query failure here is reported
            ' in a message box, and the form still finishes loading with the buyer combo unbound.
            dt1 = SelectResult("select ID, Naziv from AdresarEvidencijski UNION SELECT 0 as ID, 'SVI KUPCI' as Naziv from AdresarEvidencijski order by ID")
            cboKupci.DataSource = dt1
            cboKupci.DisplayMember = "Naziv"
            cboKupci.ValueMember = "ID"
            cboKupci.SelectedIndex = 0
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5055, "GREŠKA PRI UČITAVANJU KUPACA IZ ADRESARA EVIDENCIJSKOG") & vbNewLine & vbNewLine & ex.Message, ml_string(5056, "PREGLED PRODAJE GORIVA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        ' The period runs from the first to the last day of the current month. DaysInMonth gives
        ' the last day, for example 29 for February in a leap year and 30 for April.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))

    End Sub

    ''' <summary>
    ''' Pressing Enter sends a Tab keystroke, moving focus to the next control in tab order. The
    ''' buyer combo, both radio buttons and both date pickers handle Enter the same way.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub cboKupci_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKupci.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub cboKupci_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKupci.SelectedIndexChanged
    End Sub

    Private Sub rbPlaviDizel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPlaviDizel.CheckedChanged
    End Sub

    Private Sub rbPlaviDizel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbPlaviDizel.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub rbLozUlje_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLozUlje.CheckedChanged
    End Sub

    Private Sub rbLozUlje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbLozUlje.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged
    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged
    End Sub

    ''' <summary>
    ''' Runs the designer setup first, so the controls exist before the background colour from
    ''' postavi_boje is applied. Localizer.Active is shared across the application, so assigning
    ''' MsgBoxLocalizer here affects every DevExpress editor from this point on, not just this form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

End Class
