' Reports, for one active location and a date range, the items of kinds 0, 4 and 9 that had no
' sale there in that range. Load fills the location list and sets the period to the current month.
' btnPrikazi runs the query into the grid, and SrediGrid colours and counts the rows. Selecting a
' row and clicking the button, or double-clicking, opens the item's composition in a modal dialog.
' btnIspis passes the grid's current DataSource, the three total labels and the current location
' and period controls to a Crystal report, so printing uses whatever the last display left in the
' grid.
Imports DevExpress.XtraEditors

Public Class frmPregledNeprodanihArtikala

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this replaces the localizer for
        ' every DevExpress editor in the process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledArtikalaKojiNikadNisuProdani_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt_MT As DataTable
        ' Only active locations, ordered by code. The combo's SelectedValue is the MT code, which
        ' btnPrikazi concatenates directly into its SQL text.
        dt_MT = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        With cboMT
            .DataSource = dt_MT
            .DisplayMember = "NazivMT"
            .ValueMember = "MT"
        End With
        ' The default period runs from day 1 to the last day of the current month. DaysInMonth
        ' gives that last day, for example 30 for a 30-day month and 29 for February in a leap
        ' year.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    ''' <summary>
    ''' Lists items of kinds 0, 4 and 9 with no sale at the chosen location within the period.
    ''' Subquery a holds every such item, priced from the chosen location's price list. Subquery b holds the items
    ''' sold at the chosen location, plus a second set of sold items that also appear in MPRMenu.
    ''' Rows of a with no match in b (b.Naziv is null) are the result.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim dt As DataTable = Nothing
        Try
            ' poruka_radim is called with False before the work and with True on both the success
            ' and the error path. DoEvents lets pending UI messages be processed before the
            ' blocking query.
            poruka_radim(False, "", "") : Application.DoEvents()
            ' The start date is formatted at 00:00:00 and the end date at 23:59:59, and BETWEEN is
            ' inclusive, so the whole end day counts. For example, From 1 and To 31 match sales
            ' from the 1st at midnight through the 31st at 23:59:59. In subquery a the price list
            ' is left-joined, so an item with no price at this location still appears, with MPC1
            ' null. SrediGrid counts such rows as not in the price list. b.Naziv comes from an
            ' inner-joined Artikli, so it is null only when no b row matched.
            dt = SelectResult(" Select a.ID, b.Naziv as Naziv2, a.Naziv, a.NazivKasa, a.MPC1, " & _
                              " a.Aktivno, a.UserOrg, a.DatumOrg " & _
                              " from " & _
                              " (Select Artikli.ID, Artikli.Naziv, Artikli.NazivKasa, " & _
                              " Cjenik.MPC1, Artikli.Aktivan as Aktivno, " & _
                              " Artikli.UserOrg, Artikli.DatumOrg " & _
                              " from Artikli left join Cjenik " & _
                              " on Artikli.ID = Cjenik.IDArtikla and Cjenik.MT = " & cboMT.SelectedValue & _
                              " where (Artikli.Vrsta = 0 Or Artikli.Vrsta = 4 Or Artikli.Vrsta = 9) " & _
                              " group by Artikli.ID, Artikli.Naziv, Artikli.NazivKasa, " & _
                              " Cjenik.MPC1, Artikli.Aktivan, Artikli.UserOrg, Artikli.DatumOrg)a " & _
                              " Left Join " & _
                              " (Select Artikli.Naziv, Artikli.NazivKasa, " & _
                              " Cjenik.MPC1, Artikli.Aktivan as Aktivno, " & _
                              " Artikli.UserOrg, Artikli.DatumOrg, MPRStavke.IDArtikla as ID " & _
                              " from Artikli inner join Cjenik " & _
                              " on Artikli.ID = Cjenik.IDArtikla " & _
                              " inner join MPRStavke " & _
                              " on MPRStavke.IDArtikla = Artikli.ID " & _
                              " inner join MPRGlava " & _
                              " on MPRGlava.ID = MPRStavke.ID " & _
                              " where Cjenik.MT = " & cboMT.SelectedValue & _
                              " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                              " and ( Artikli.Vrsta = 0 or Artikli.Vrsta = 4 or Artikli.Vrsta = 9 ) " & _
                              " group by Artikli.ID, Artikli.Naziv, Artikli.NazivKasa, " & _
                              " Cjenik.MPC1, Artikli.Aktivan, Artikli.UserOrg, Artikli.DatumOrg, MPRStavke.IDArtikla " & _
                              " union all " & _
                              " Select Artikli.Naziv, Artikli.NazivKasa, " & _
                              " Cjenik.MPC1, Artikli.Aktivan as Aktivno, " & _
                              " Artikli.UserOrg, Artikli.DatumOrg, MPRStavke.IDArtikla as ID " & _
                              " from Artikli inner join Cjenik " & _
                              " on Artikli.ID = Cjenik.IDArtikla " & _
                              " inner join MPRStavke " & _
                              " on MPRStavke.IDArtikla = Artikli.ID " & _
                              " inner join MPRMenu " & _
                              " on MPRMenu.IDArtikla = Artikli.ID " & _
                              " inner join MPRGlava " & _
                              " on MPRGlava.ID = MPRStavke.ID " & _
                              " where Cjenik.MT = " & cboMT.SelectedValue & _
                              " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                              " and ( Artikli.Vrsta = 0 or Artikli.Vrsta = 4 or Artikli.Vrsta = 9 ) " & _
                              " group by Artikli.ID, Artikli.Naziv, Artikli.NazivKasa, " & _
                              " Cjenik.MPC1, Artikli.Aktivan, Artikli.UserOrg, Artikli.DatumOrg, MPRStavke.IDArtikla)b " & _
                              " on a.id = b.id " & _
                              " where b.Naziv Is null " & _
                              " order by a.Naziv", _
                              Nothing, True)
            ' The selection is cleared so no row is preselected. The norm handlers need a selected
            ' row before they act.
            dgv.DataSource = dt : dgv.ClearSelection()
            SrediGrid()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The busy indicator is reset here too, so a failed query does not leave it showing.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(5029, "PREGLED NEPRODANIH ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Colours rows and counts them. A row that is both inactive and missing from the price list
    ''' ends up orange and is counted in both totals. With no rows, the labels show zero totals.
    ''' </summary>
    Private Sub SrediGrid()
        If dgv.Rows.Count = 0 Then
            lblUkupno.Text = ml_string(5030, "Ukupno neprodanih artikala: ") & 0
            lblUkupnoNeaktivnih.Text = ml_string(5031, "Ukupno neaktivnih: ") & 0
            lblUkupnoNijeUCjeniku.Text = ml_string(5032, "Ukupno koji nisu u cjeniku: ") & 0
        Else
            Dim mBrojNeaktivnih As Integer = 0
            Dim mBrojNijeUCjeniku As Integer = 0
            For i As Integer = 0 To dgv.Rows.Count - 1
                ' The check runs on every row, and the second check below runs after it, so its
                ' colour wins when both apply.
                If dgv.Rows(i).Cells("Aktivno").Value = False Then
                    dgv.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    mBrojNeaktivnih = mBrojNeaktivnih + 1
                End If
                If IsDBNull(dgv.Rows(i).Cells("MPC1").Value) Then
                    dgv.Rows(i).DefaultCellStyle.BackColor = Color.Orange
                    mBrojNijeUCjeniku = mBrojNijeUCjeniku + 1
                End If
            Next
            ' The total uses RowCount, which is the number of rows the query returned.
            lblUkupno.Text = ml_string(5030, "Ukupno neprodanih artikala: ") & dgv.RowCount
            lblUkupnoNeaktivnih.Text = ml_string(5031, "Ukupno neaktivnih: ") & mBrojNeaktivnih
            lblUkupnoNijeUCjeniku.Text = ml_string(5032, "Ukupno koji nisu u cjeniku: ") & mBrojNijeUCjeniku
        End If
    End Sub

    Private Sub btnPrikaziNorm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaziNorm.Click
        ' The handler does nothing without a selected row. ID and Naziv are the column names
        ' produced by the a.ID and a.Naziv selects of the main query.
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        PrikaziStavke(dgv.SelectedRows(0).Cells("ID").Value, dgv.SelectedRows(0).Cells("Naziv").Value)
    End Sub

    ''' <summary>
    ''' Reads the composition rows whose IDArtikla is mID and takes each ingredient's name from
    ''' Artikli through IDSastojka. It fills the default instance of the detail form and shows it
    ''' modally, so the call returns only after that dialog closes.
    ''' </summary>
    Private Sub PrikaziStavke(ByVal mID As Long, ByVal mNaziv As String)
        Dim dt As DataTable = Nothing
        Try
            dt = SelectResult(" SELECT Artikli.Naziv, Normativi.NormativNeto, Normativi.NormativBruto " & _
                              " from Normativi inner join Artikli " & _
                              " on Artikli.ID = Normativi.IDSastojka " & _
                              " where Normativi.IDArtikla = " & mID, Nothing, True)
            frmPregledNeprodanihArtikalaStavke.lblNazivArtikla.Text = mNaziv
            frmPregledNeprodanihArtikalaStavke.dgvNorm.DataSource = dt : frmPregledNeprodanihArtikalaStavke.dgvNorm.ClearSelection()
            frmPregledNeprodanihArtikalaStavke.ShowDialog()
        Catch ex As Exception
            ' The same message appears whether the query failed or showing the dialog failed.
            XtraMessageBox.Show(ml_string(5033, "GREŠKA PRI PRIKAZU NORMATIVA !"), ml_string(5029, "PREGLED NEPRODANIH ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' The button is only enabled here, once the grid has rows; nothing in this form disables
        ' it again.
        If dgv.Rows.Count > 0 Then btnPrikaziNorm.Enabled = True
    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        ' Sorting by a column header reorders the rows, so colours and totals are worked out again
        ' on the new order.
        SrediGrid()
    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        PrikaziStavke(dgv.SelectedRows(0).Cells("ID").Value, dgv.SelectedRows(0).Cells("Naziv").Value)
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Errors while showing the busy indicator are ignored, so printing still goes ahead.
            poruka_radim(False, "", "") : Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            Dim cr As New rptPregledNeprodanihArtikala
            ' The report is bound to the grid's current DataSource, which is the table from the
            ' most recent display.
            cr.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = cr
            ' The labels come from ml_string, with the given Croatian text as fallback. The
            ' company details below come from module-level variables.
            cr.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            cr.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            cr.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            cr.SetParameterValue("mNazivNaKasi", ml_string(2075, "Naziv na kasi"))
            cr.SetParameterValue("mMPC1", ml_string(143, "MPC1"))
            cr.SetParameterValue("mAktivno", ml_string(1104, "Aktivno"))
            cr.SetParameterValue("mArtiklUpisao", ml_string(2076, "Artikl upisao"))
            cr.SetParameterValue("mDatumUpisaArtikla", ml_string(6552, "Datum upisa artikla"))
            cr.SetParameterValue("NaslovDokumenta", ml_string(5029, "PREGLED NEPRODANIH ARTIKALA"))
            cr.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            cr.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            cr.SetParameterValue("Tel", mTelefon)
            cr.SetParameterValue("Fax", mFax)
            cr.SetParameterValue("Ziro", mZiro)
            cr.SetParameterValue("MB", mMB)
            cr.SetParameterValue("OIB", mOIB)
            cr.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            cr.SetParameterValue("mFax", ml_string(23, "Fax:"))
            cr.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            cr.SetParameterValue("mMB", ml_string(3393, "MB:"))
            cr.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            ' Location, period and totals come from the controls as they are now. If the location
            ' or dates were changed after the last display, the header can differ from the data in
            ' the report.
            cr.SetParameterValue("MT", cboMT.Text)
            cr.SetParameterValue("DatumOd", dtpOd.Value)
            cr.SetParameterValue("DatumDo", dtpDo.Value)
            cr.SetParameterValue("UkupnoNeProdanih", lblUkupno.Text)
            cr.SetParameterValue("UkupnoNeAktivnih", lblUkupnoNeaktivnih.Text)
            cr.SetParameterValue("UkupnoNisuUCjeniku", lblUkupnoNijeUCjeniku.Text)
            ' The footer string is the version as major.minor.build, then the machine name, the
            ' Windows user and the current time down to seconds.
            cr.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            ' Show is non-modal, so the busy indicator is reset right away while the viewer stays
            ' open.
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(5029, "PREGLED NEPRODANIH ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
