' Part of a receipt-browsing form: selecting or entering a header row in dgvGlave reloads its
' details through PrikaziStavke, and several checkboxes switch their filter controls on or off.
' The recap button queries closed receipts for the chosen cost centre, register and date range and
' hands them, with localized captions, to a Crystal Reports viewer. The customer-change and
' POS-copy buttons work on the first selected header row and choose between the
' MPRGlava/MPRPlacanja and RacuniG/RacuniP tables by whether rbZakljuceni is checked. chkVirman
' swaps the customer filter list between Adresar and AdresarEvidencijski and carries the current
' selection across by matching PB values.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraEditors

Partial Public Class frmPregledRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Designer controls are built first so postavi_boje can style a complete form;
    ''' Localizer.Active is a static DevExpress setting, so MsgBoxLocalizer then applies to
    ''' DevExpress editors everywhere in the process, not only here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub dgvGlave_Click(sender As Object, e As EventArgs) Handles dgvGlave.Click
        Try
            ' Any exception, such as no selected row, is swallowed; the detail grids are still
            ' cleared below so no detail row shows as highlighted.
            PrikaziStavke(dgvGlave.SelectedRows(0).Cells("ID").Value)
        Catch ex As Exception

        End Try
        dgvStavke.ClearSelection()
        dgvPlacanja.ClearSelection()
    End Sub

    Private Sub btnOdustani_Click(sender As Object, e As EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnRekapitulacijaRacuna_Click(sender As Object, e As EventArgs) Handles btnRekapitulacijaRacuna.Click

        ' Stops before any work when DozvolaOK refuses the recap permission for the current user.
        If Not DozvolaOK(TipDozvole.RekapitulacijaRacunaPoNaplatnomMjestu, gUserID, True) Then Exit Sub
        Try
            ' The wait message is shown and DoEvents lets it paint before the query; a failure
            ' here does not prevent the report.
            Call poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim dt As System.Data.DataTable
            ' One row per payment, so a receipt paid two ways yields two rows. The number column
            ' is composed as BrRacuna-MT-Kasa, e.g. 125, 3 and 2 give "125-3-2". The range runs
            ' from 00:00:00 on dtpDatumOd to 23:59:59 on dtpDatumDo, and ordering uses the raw
            ' MPRGlava.BrRacuna column, not the composed text.
            dt = SelectResult(" SELECT convert(nvarchar,MPRGlava.BrRacuna)+'-'+CONVERT(nvarchar,MPRGlava.MT)+'-'+CONVERT(nvarchar,MPRGlava.Kasa) as BrRacuna, MPRGlava.Datum, MPRGlava.DatumRacuna, " &
                              " MPRGlava.Sat, VrstePlacanja.Naziv, MPRPlacanja.Iznos, MPRGlava.ZKI, MPRGlava.JIR " &
                              " FROM MPRGlava INNER JOIN " &
                              " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " &
                              " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " &
                              " WHERE MPRGlava.mt=" & Me.cboMT.SelectedValue & " and MprGlava.Kasa=" & Me.cboKasa.SelectedValue & " and MprGlava.Datum between'" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                              " Order by MPRGlava.BrRacuna ", Nothing, True)


            Dim rpt As rptRekapitulacijaRacunaPoNaplatnomMjestu = New rptRekapitulacijaRacunaPoNaplatnomMjestu
            rpt.SetDataSource(dt)
            ' The report is attached to the viewer before its parameters are filled; frmCR is only
            ' shown at the end, after all parameters are set.
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Every parameter name passed here has to exist in the report definition; a missing
            ' one throws and ends in the catch below, so the viewer is never shown.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mNaplatnoMjesto", ml_string(6660, "Naplatno mjesto:"))
            rpt.SetParameterValue("mFiskalniDatum", ml_string(1799, "Fiskalni datum:"))
            rpt.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
            rpt.SetParameterValue("mBrRN", ml_string(2162, "Broj računa"))
            rpt.SetParameterValue("mFiskalniDatumCol", ml_string(1972, "Fiskalni datum"))

            rpt.SetParameterValue("mDatumRN", ml_string(735, "Datum računa"))
            rpt.SetParameterValue("mSat", ml_string(2729, "Sat"))
            rpt.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rpt.SetParameterValue("mZKI", ml_string(2250, "ZKI"))
            rpt.SetParameterValue("mJIR", ml_string(2251, "JIR"))

            rpt.SetParameterValue("mUkupnoVrstaPlacanja", ml_string(6661, "Ukupno vrsta plaćanja:"))
            rpt.SetParameterValue("mSveukupno", ml_string(6538, "Sveukupno:"))

            rpt.SetParameterValue("NaslovDokumenta", ml_string(6662, "REKAPITULACIJA RAČUNA PO NAPLATNOM MJESTU"))

            ' Header values come from module-level variables; note that the MB parameter receives
            ' mOIB.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)

            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' Captions use the combos' display text, while the query above used their
            ' SelectedValue.
            rpt.SetParameterValue("MT", Me.cboMT.Text)
            rpt.SetParameterValue("NaplatnoMjesto", Me.cboKasa.Text)
            rpt.SetParameterValue("StatusDokumenta", ml_string(675, "ZAKLJUČENI RAČUNI"))

            ' Only the end date of the range is printed as the fiscal date.
            rpt.SetParameterValue("FiskalniDatum", Format(dtpDatumDo.Value, "dd.MM.yyyy"))
            rpt.SetParameterValue("DatumIspisa", Format(Now, "dd.MM.yyyy HH:mm:ss"))
            ' Footer text joins the version as major.minor.build (e.g. 5.2.130), the machine name,
            ' the Windows user and the current timestamp.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            ' On failure the wait indicator is called with True before the error box appears.
            Call poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5147, "Greška pri prikazu rekapitulacije računa po naplatnom mjestu."), ml_string(5148, "Pregled rekapitulacija računa po naplatnom mjestu"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboKasa_GotFocus(sender As Object, e As EventArgs) Handles cboKasa.GotFocus

    End Sub

    Private Sub cboKasa_LostFocus(sender As Object, e As EventArgs) Handles cboKasa.LostFocus
    End Sub

    ''' <summary>
    ''' Enables the operator filter combo only while its checkbox is ticked.
    ''' </summary>
    Private Sub chkFilterOperater_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterOperater.CheckedChanged
        If chkFilterOperater.Checked Then
            cboFilterOperater.Enabled = True
        Else
            cboFilterOperater.Enabled = False
        End If
    End Sub



    ''' <summary>
    ''' RowEnter carries the entered row's index, so details follow keyboard navigation too, not
    ''' only clicks; errors are swallowed as in dgvGlave_Click.
    ''' </summary>
    Private Sub dgvGlave_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGlave.RowEnter
        Try
            PrikaziStavke(dgvGlave.Rows(e.RowIndex).Cells("ID").Value)
        Catch ex As Exception

        End Try
        dgvStavke.ClearSelection()
        dgvPlacanja.ClearSelection()
    End Sub

    ''' <summary>
    ''' Enables the payment-type filter combo only while its checkbox is ticked.
    ''' </summary>
    Private Sub chkFilterVrstePlacanja_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterVrstePlacanja.CheckedChanged
        If chkFilterVrstePlacanja.Checked Then
            cboFilterVrstePlacanja.Enabled = True
        Else
            cboFilterVrstePlacanja.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Reassigns the customer of the selected receipt after row, permission and Yes/No checks; the
    ''' chosen partner comes from frmFindKupac, and a result of 0 means nothing is changed.
    ''' </summary>
    Private Sub btnPromjenaKupca_Click(sender As Object, e As EventArgs) Handles btnPromjenaKupca.Click

        If dgvGlave.Rows.Count = 0 Then Exit Sub
        If Not DozvolaOK(TipDozvole.PromjenaKupcaNaRacunu, gUserID, True) Then Exit Sub


        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub


        Dim DT As System.Data.DataTable = Nothing
        Dim sql As String = ""
        ' The command reuses the shared myConnection without opening it, so that connection must
        ' already be open when ExecuteNonQuery runs.
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection)


        Dim KupacID As Long = 0
        Try
            KupacID = frmFindKupac.FindPartner(Me.cboMT.SelectedValue, False, Me.chkVirman.Checked, True, True)
            If KupacID = 0 Then Exit Sub


            If Me.rbZakljuceni.Checked Then
                If Me.chkVirman.Checked Then
                    ' Only for closed receipts with chkVirman ticked: an invoiced receipt needs a
                    ' second confirmation showing its invoice number and date. Rows(0) requires
                    ' the ID to exist; otherwise the exception reaches the catch below.
                    DT = SelectResult("Select Fakturirano,BrojFakture,DatumFakture from MPRGlava where ID=" & Me.dgvGlave.SelectedRows(0).Cells("ID").Value, Nothing, True)
                    If DT.Rows(0)("Fakturirano") = True Then
                        If XtraMessageBox.Show(ml_string(5150, "RAČUN JE FAKTURIRAN !") & vbCrLf &
                                               vbCrLf &
                                               ml_string(5151, "Broj fakture: ") & DT.Rows(0)("BrojFakture") & vbCrLf &
                                               ml_string(5152, "Datum fakture: ") & Format(DT.Rows(0)("DatumFakture"), "dd.MM.yyyy") & vbCrLf & vbCrLf &
                                               ml_string(5153, "ŽELITE LI PROMJENITI KUPCA ?"), ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                    End If
                End If
                ' When the registry value OM/Aplikacija is "0" (default "1"), the register copy is
                ' updated first; if that fails the method exits before touching the local table,
                ' so the local row is never changed alone.
                If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Then
                    If Not AzurirajKupcaNaUdaljenojLokaciji(Me.cboMT.SelectedValue, Me.cboKasa.SelectedValue, Me.dgvGlave.SelectedRows(0).Cells("ID").Value, KupacID, True) Then
                        XtraMessageBox.Show(ml_string(5154, "GREŠKA PRI AŽURIRANJU KUPCA NA BLAGAJNI.") & vbCrLf & vbCrLf & ml_string(5155, "KUPAC NIJE PROMIJENJEN !"), ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                ' Kupac and SmartSRVStatus are changed together in one UPDATE; SmartSRVStatus is
                ' reset to 0 on every customer change.
                sql = "UPDATE MPRGlava SET Kupac=" & KupacID & ", SmartSRVStatus=0 where ID=" & Me.dgvGlave.SelectedRows(0).Cells("ID").Value


                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            Else

                ' Open receipts pass False as the last argument, and this error text omits the
                ' "not changed" line shown for closed receipts.
                If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Then
                    If Not AzurirajKupcaNaUdaljenojLokaciji(Me.cboMT.SelectedValue, Me.cboKasa.SelectedValue, Me.dgvGlave.SelectedRows(0).Cells("ID").Value, KupacID, False) Then
                        XtraMessageBox.Show(ml_string(5154, "GREŠKA PRI AŽURIRANJU KUPCA NA BLAGAJNI."), ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If


                sql = "UPDATE RacuniG SET Kupac=" & KupacID & ", SmartSRVStatus=0 where ID=" & Me.dgvGlave.SelectedRows(0).Cells("ID").Value


                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If

            ' Reloads the details so the new customer is visible before the success message.
            PrikaziStavke(dgvGlave.SelectedRows(0).Cells("ID").Value)

            Poruka(ml_string(5156, "PROMJENA KUPCA USPJEŠNO ZAVRŠENA"))
            Application.DoEvents()

        Catch ex As Exception
            ' Any exception from lookup, remote update or SQL is reported with its message;
            ' nothing is retried.
            XtraMessageBox.Show(ml_string(5157, "GREŠKA PRI PROMJENI KUPCA.") & vbCrLf & vbCrLf & ex.Message, ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Reprints a copy of the selected receipt on the POS printer.
    ''' </summary>
    Private Sub btnKopijaPOSPrinter_Click(sender As Object, e As EventArgs) Handles btnKopijaPOSPrinter.Click
        If Me.dgvGlave.SelectedRows.Count = 0 Then
            Call Poruka(ml_string(5130, "ODABERITE RAČUN"))
            Application.DoEvents()
            Exit Sub
        End If
        Dim DT As System.Data.DataTable

        If Me.rbZakljuceni.Checked Then
            ' The inner join to payments means a receipt without payment rows returns nothing and
            ' the method exits silently at the row check. Several payments give several rows, but
            ' Dostava and BezPoreza are header columns, so row 0 serves.
            DT = SelectResult("Select MPRGlava.Dostava, MPRGlava.BezPoreza, VrstePlacanja.Vrsta from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID LEFT Join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID where MPRGlava.ID = " & dgvGlave.SelectedRows(0).Cells("ID").Value, Nothing, True)
        Else
            DT = SelectResult("Select RacuniG.Dostava, RacuniG.BezPoreza, VrstePlacanja.Vrsta from RacuniG inner join RacuniP on RacuniG.ID = RacuniP.ID LEFT Join VrstePlacanja on RacuniP.IDPlacanja = VrstePlacanja.ID where RacuniG.ID = " & dgvGlave.SelectedRows(0).Cells("ID").Value, Nothing, True)
        End If
        If DT.Rows.Count = 0 Then Exit Sub


        ' The closed/open state is passed as a Boolean, so the print routine reads the same table
        ' family that was queried above.
        Call modPOSIspisi.IspisRačuna(Me.cboMT.SelectedValue, Me.cboKasa.SelectedValue, Me.dgvGlave.SelectedRows(0).Cells("ID").Value, True, False, True, False, IIf(rbZakljuceni.Checked = True, True, False), True, False, "", DT.Rows(0)("Dostava"), DT.Rows(0)("BezPoreza"), False, False, False, False)

    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub cboKasa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKasa.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Example: customer 17 is selected with PB "X"; after the switch the new list's row with PB
    ''' "X" is selected, or " SVI KUPCI" (ID 0) if none matches. An empty PB leaves the new list at
    ''' its default position.
    ''' </summary>
    Private Sub chkVirman_CheckedChanged(sender As Object, e As EventArgs) Handles chkVirman.CheckedChanged
        Dim PoreznBroj As String = ""
        Dim Dt As System.Data.DataTable = Nothing
        If Me.chkVirman.Checked Then
            ' SelectedValue is read before the DataSource is replaced, so it still refers to the
            ' old list, AdresarEvidencijski in this branch; Rows(0) assumes that ID exists.
            If Me.cboFilterKupac.SelectedValue <> 0 Then
                Dt = SelectResult("select PB from AdresarEvidencijski where ID=" & Me.cboFilterKupac.SelectedValue, Nothing, True)
                If Len(Dt.Rows(0)("PB")) > 0 Then PoreznBroj = Dt.Rows(0)("PB")
            End If

            ' The leading space in " SVI KUPCI" makes that row sort first, since ORDER BY applies
            ' to the whole UNION ALL result.
            Me.cboFilterKupac.DataSource = SelectResult("select 0 as ID, ' SVI KUPCI' as Naziv UNION ALL Select ID,NazivTvrtke Naziv from Adresar order by Naziv", Nothing, True)
            Me.cboFilterKupac.DisplayMember = "Naziv"
            Me.cboFilterKupac.ValueMember = "ID"
            If PoreznBroj <> "" Then
                ' Single quotes in the PB are doubled so the value stays inside the SQL string
                ' literal.
                Dt = SelectResult("Select ID from Adresar where PB='" & Replace(PoreznBroj, "'", "''") & "'", Nothing, True)
                If Dt.Rows.Count = 0 Then
                    Me.cboFilterKupac.SelectedValue = 0L
                Else
                    Me.cboFilterKupac.SelectedValue = Dt.Rows(0)("ID")
                End If
            End If
        Else
            ' Mirror of the branch above with the tables swapped: the old selection is looked up
            ' in Adresar and matched in AdresarEvidencijski.
            If Me.cboFilterKupac.SelectedValue <> 0 Then
                Dt = SelectResult("select PB from Adresar where ID=" & Me.cboFilterKupac.SelectedValue, Nothing, True)
                If Len(Dt.Rows(0)("PB")) > 0 Then PoreznBroj = Dt.Rows(0)("PB")
            End If
            Me.cboFilterKupac.DataSource = SelectResult("select 0 as ID, ' SVI KUPCI' as Naziv UNION ALL Select ID,Naziv from AdresarEvidencijski order by Naziv", Nothing, True)
            Me.cboFilterKupac.DisplayMember = "Naziv"
            Me.cboFilterKupac.ValueMember = "ID"
            If PoreznBroj <> "" Then
                Dt = SelectResult("Select ID from AdresarEvidencijski where PB='" & Replace(PoreznBroj, "'", "''") & "'", Nothing, True)
                If Dt.Rows.Count = 0 Then
                    Me.cboFilterKupac.SelectedValue = 0L
                Else
                    Me.cboFilterKupac.SelectedValue = Dt.Rows(0)("ID")
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' The customer combo and chkVirman are usable only while the R1 filter is ticked.
    ''' </summary>
    Private Sub chkFilterR1_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterR1.CheckedChanged
        If chkFilterR1.Checked Then
            Me.cboFilterKupac.Enabled = True
            Me.chkVirman.Enabled = True
        Else
            Me.cboFilterKupac.Enabled = False
            Me.chkVirman.Enabled = False
        End If
    End Sub
End Class
