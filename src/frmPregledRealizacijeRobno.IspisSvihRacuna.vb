' Builds an item-level receipt report for a goods-sales review form and keeps its filter controls
' consistent. The print button checks a permission and picks one of two receipt table pairs based
' on rbZakljuceni. It passes the resulting rows to an rptRacuniSpec report, fills its caption and
' header parameters, and shows it in frmCR. Both queries splice in the form fields mMjestaTroska
' and mIDArtikla after the date condition. The remaining handlers keep at least one of food or
' drink checked, reset filters when production ingredients are chosen, and rebuild the tab set
' when chkPDV2 changes.
Imports DevExpress.XtraEditors
Imports System.Security.Permissions
Imports System.Data.SqlServerCe
Imports DevExpress.XtraReports
Imports DevExpress.XtraPrinting

Partial Public Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' SQL text appended after the date condition in both queries, so it must be empty or a
    ''' fragment that continues a WHERE clause; while empty, rows are filtered only by date range
    ''' and active cost centre.
    ''' </summary>
    Dim mMjestaTroska As String = ""
    ''' <summary>
    ''' Appended right after mMjestaTroska with the same rule: empty, or a fragment that continues
    ''' the WHERE clause.
    ''' </summary>
    Dim mIDArtikla As String = ""

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so the controls the style routine colours already exist;
        ' Localizer.Active is shared, so the localizer applies to DevExpress editors across the
        ' application.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub btnIspisSvihRacuna_Click(sender As System.Object, e As System.EventArgs) Handles btnIspisSvihRacuna.Click

        ' Nothing is built unless permission 171 passes for gUserID and the review grid already
        ' holds rows.
        If Not DozvolaOK(171, gUserID, True) Then Exit Sub
        If dgvPregledRobno.Rows.Count = 0 Then Exit Sub

        ' A failure in poruka_radim is swallowed so it cannot stop the report; poruka_radim(True)
        ' is called only on the error path below.
        Try
            poruka_radim()
        Catch ex As Exception

        End Try

        Try
            Dim DTSvaRN As DataTable
            ' Both branches return the same columns, with Iznos aliased as IznosStavke, so one
            ' report layout serves either table pair. BETWEEN includes both bounds with their time
            ' of day, so a bound at 00:00:00 reaches only the first instant of that day.
            If rbZakljuceni.Checked Then
                ' The WHERE on MT.Aktivan rejects the nulls from the left join, so rows whose MT
                ' has no match or is inactive are dropped.
                DTSvaRN = SelectResult("select x.id, mt.NazivMT, x.MT,x.Datum,x.BrRacuna, x.NazivArtikla, x.Kolicina, x.MPC, x.Iznos as IznosStavke, x.Popust from  (select mprglava.id, mprglava.mt, MPRGlava.Datum, MPRGlava.BrRacuna, MPRStavke.NazivArtikla,MPRStavke.Kolicina, MPRStavke.MPC, MPRStavke.Iznos,MPRStavke.Popust from MPRStavke inner join MPRGlava on MPRGlava.ID=MPRStavke.ID  where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mMjestaTroska & " " & mIDArtikla & " ) X  left join MT on MT.MT=X.MT where MT.Aktivan=1 order by x.brracuna")
            Else
                DTSvaRN = SelectResult("select x.id, mt.NazivMT, x.MT,x.Datum,x.BrRacuna, x.NazivArtikla, x.Kolicina, x.MPC, x.Iznos as IznosStavke, x.Popust from  (select RacuniG.id, RacuniG.mt, RacuniG.Datum, RacuniG.BrRacuna, RacuniS.NazivArtikla,RacuniS.Kolicina, RacuniS.MPC, RacuniS.Iznos,RacuniS.Popust from RacuniS inner join RacuniG on RacuniG.ID=RacuniS.ID  where RacuniG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & mMjestaTroska & " " & mIDArtikla & " ) X  left join MT on MT.MT=X.MT where MT.Aktivan=1 order by x.brracuna")
            End If

            ' The data source is set and the report attached to the viewer before the parameters
            ' are filled; every name passed to SetParameterValue must exist in rptRacuniSpec.
            Dim rpt As New rptRacuniSpec
            rpt.SetDataSource(DTSvaRN)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Each caption comes from ml_string by numeric key, with the text shown as the
            ' fallback.
            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6683, "PREGLED RAČUNA ODABRANIH ARTIKALA ZA ODABRANI PERIOD"))
            rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mKasa", MLString.ml_string(6401, "Naplatno mjesto - kasa:"))
            rpt.SetParameterValue("mDjelatnik", MLString.ml_string(6678, "Djelatnik - operator:"))
            rpt.SetParameterValue("mOdjel", MLString.ml_string(77, "Odjel:"))
            rpt.SetParameterValue("mIdentifikator", MLString.ml_string(2147, "Identifikator:"))
            rpt.SetParameterValue("mBrojRN", MLString.ml_string(2167, "Broj računa:"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            rpt.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
            rpt.SetParameterValue("mPopust", MLString.ml_string(1406, "Popust"))
            rpt.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            rpt.SetParameterValue("mUkupnoNaRN", MLString.ml_string(6666, "Ukupno na računu:"))


            ' Company header values come from shared variables; the MB parameter receives mOIB.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))



            rpt.SetParameterValue("MT", lblMTNaziv.Text)
            rpt.SetParameterValue("Kasa", cboKasa.Text)
            ' VrstaArtikla is set only for the three listed article types; if none of them is
            ' checked, the parameter is left unset.
            If rbTrgoArtikli.Checked Then
                rpt.SetParameterValue("VrstaArtikla", MLString.ml_string(5177, "Prodajni,trgovački artikli"))
            ElseIf rbSastojci.Checked Then
                rpt.SetParameterValue("VrstaArtikla", MLString.ml_string(5178, "Nabavni artikli - sastojci"))
            ElseIf rbSasProizvodni.Checked Then
                rpt.SetParameterValue("VrstaArtikla", MLString.ml_string(5179, "Proizvodni sastojci"))
            End If

            rpt.SetParameterValue("Operator", lblOperNaziv.Text)
            rpt.SetParameterValue("Odjel", lblOdjelNaziv.Text)
            rpt.SetParameterValue("Identifikator", lblIdentNaziv.Text)

            ' Trade articles with neither representation option checked leave Dodatno unset; both
            ' ingredient types set it to an empty string.
            If rbTrgoArtikli.Checked And rbSaRep.Checked Then
                rpt.SetParameterValue("Dodatno", MLString.ml_string(2303, "Pregled s reprezentacijom"))
            ElseIf rbTrgoArtikli.Checked And rbBezRep.Checked Then

                rpt.SetParameterValue("Dodatno", MLString.ml_string(2302, "Pregled bez reprezentacije"))
            elseif rbSastojci.Checked Then
                rpt.SetParameterValue("Dodatno", "")
            elseif rbSasProizvodni.Checked Then

                rpt.SetParameterValue("Dodatno", "")
            End If

            ' Footer text: the ml_string prefix, the version as major.minor.build (for example
            ' 3.2.150), then the computer name, the user name and the current time as dd.MM.yyyy
            ' HH:mm:ss.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))


            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)


            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' Shown only when querying or filling the report throws; no details of the exception
            ' are displayed.
            poruka_radim(True)
            XtraMessageBox.Show(MLString.ml_string(5183, "GREŠKA PRI PRIKAZU SVIH RAČUNA ZA ODABRANE ARTIKLE I PERIOD"), MLString.ml_string(5176, "PREGLED REALIZACIJE ROBNO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub dgvGlave_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)


    End Sub

    Private Sub dgvPlacanja_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)


    End Sub

    Private Sub chkHrana_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkHrana.CheckedChanged
  
        ' Re-checking chkPice fires its own handler, whose condition is now false, so the pair
        ' cannot loop and at least one stays checked.
        If chkHrana.Checked = False And chkPice.Checked = False Then
            chkPice.Checked = True
        End If

    End Sub

    Private Sub chkPice_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPice.CheckedChanged

        ' Mirror of the food handler: unchecking drink while food is already off turns food back
        ' on.
        If chkHrana.Checked = False And chkPice.Checked = False Then
            chkHrana.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' The handler runs on both check and uncheck. The reset block runs only on check, while
    ''' ObrisiOdabraniArtikl and Provjera run every time.
    ''' </summary>
    Private Sub rbSasProizvodni_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbSasProizvodni.CheckedChanged
        If rbSasProizvodni.Checked = True Then
            chkProdajni.Checked = False
            chkUsluga.Checked = False
            chkProizvodni.Checked = False
            chkMenu.Checked = False
            chkTrosak.Checked = False
            chkTrgovacki.Checked = False
            chkAmbPET.Checked = False
            chkAmbALFE.Checked = False
            chkAmbSTAKLO.Checked = False
            ' For production ingredients, article-type flags, the representation group, the print
            ' button and the VAT combo are all cleared or disabled.
            gbRepka.Enabled = False
            btnIspisSvihRacuna.Enabled = False
            cboPDV.SelectedValue = -1
            cboPDV.Enabled = False
        End If
        ObrisiOdabraniArtikl()
        Provjera()
    End Sub

    Private Sub rbSasProizvodni_Click(sender As Object, e As EventArgs) Handles rbSasProizvodni.Click
        ' Clearing the grid also makes the print button exit early, because it needs rows.
        dgvPregledRobno.DataSource = Nothing
        Provjera()
    End Sub

    Private Sub rbSasProizvodni_KeyDown(sender As Object, e As KeyEventArgs) Handles rbSasProizvodni.KeyDown
        ' Enter moves focus onward the same way Tab does.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub Tab1_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles Tab1.Selected
        Try
            ' Pages are matched by Name and mapped to PrikaziUkupno indexes 1 to 3; any exception
            ' from the totals is swallowed.
            If e.TabPage.Name = TabPage1.Name Then
                PrikaziUkupno(1)
            ElseIf e.TabPage.Name = TabPage2.Name Then
                PrikaziUkupno(2)
            ElseIf e.TabPage.Name = TabPage3.Name Then
                PrikaziUkupno(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkPDV2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPDV2.CheckedChanged

        ' All three grids are cleared first, so results from the previous VAT mode are never shown
        ' under the new tab layout.
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        ' Each page is removed before it is added, so it appears only once and the pages keep the
        ' order 1, 2, 3. With chkPDV2 checked, only TabPage1 remains.
        If chkPDV2.Checked Then
            Tab1.TabPages.Remove(TabPage1)
            Tab1.TabPages.Add(TabPage1)
            Tab1.TabPages.Remove(TabPage2)
            Tab1.TabPages.Remove(TabPage3)
        Else
            ' The stored Konsignacija setting, which defaults to "0", decides the layout. When it
            ' is "1", all three pages are shown; otherwise TabPage3 is dropped.
            If GetSetting("Bratenex", "OM", "Konsignacija", "0") = "1" Then
                Tab1.TabPages.Remove(TabPage1)
                Tab1.TabPages.Add(TabPage1)
                Tab1.TabPages.Remove(TabPage2)
                Tab1.TabPages.Add(TabPage2)
                Tab1.TabPages.Remove(TabPage3)
                Tab1.TabPages.Add(TabPage3)
            Else
                Tab1.TabPages.Remove(TabPage1)
                Tab1.TabPages.Add(TabPage1)
                Tab1.TabPages.Remove(TabPage2)
                Tab1.TabPages.Add(TabPage2)
                Tab1.TabPages.Remove(TabPage3)
            End If
        End If
    End Sub

    Private Sub rbNezakljuceni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNezakljuceni.CheckedChanged

    End Sub

    Private Sub rbZakljuceni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZakljuceni.CheckedChanged

    End Sub

    Private Sub chkPDV2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPDV2.Click

    End Sub
End Class
