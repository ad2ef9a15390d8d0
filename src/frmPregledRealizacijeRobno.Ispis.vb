' Handles the filter-change events and the print action of the realization review form. Each
' filter click clears the four result grids (main, VPR, Otpremnica, Otpisi) and then calls
' Provjera. btnIspis_Click builds the Crystal report from whatever those grids currently hold as
' DataSource. When the tax-from-discount recap is requested, it first computes tax per grid row
' through mIzracunajFinParametre. It stages those rows in a session temp table on myConnection,
' groups them by rate, and copies the result into an in-memory table for the recap subreport. The
' flag zk carries whether the recap ran, so the report can hide that footer when it did not.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Same reset pattern as every filter Click handler below: drop all four grid bindings first,
    ''' then let Provjera react to the new filter state.
    ''' </summary>
    Private Sub rbTrgoArtikli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTrgoArtikli.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()
    End Sub

    Private Sub chkProdajni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProdajni.CheckedChanged

    End Sub

    Private Sub chkProdajni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProdajni.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()

    End Sub

    Private Sub chkUsluga_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsluga.CheckedChanged

    End Sub

    Private Sub chkUsluga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsluga.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()

    End Sub

    Private Sub rbSastojci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSastojci.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()

    End Sub

    ''' <summary>
    ''' Unlike the other CheckedChanged stubs, this one has no Handles clause, so it is attached
    ''' only if another part of the class wires it.
    ''' </summary>
    Private Sub chkProizvodnja_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkMenu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMenu.CheckedChanged

    End Sub

    Private Sub chkMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMenu.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()

    End Sub

    Private Sub chkTrosak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrosak.CheckedChanged

    End Sub

    Private Sub chkTrosak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrosak.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()

    End Sub

    Private Sub chkTrgovacki_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrgovacki.CheckedChanged

    End Sub

    Private Sub chkTrgovacki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrgovacki.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()

    End Sub

    Private Sub chkProizvodni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProizvodni.CheckedChanged

    End Sub

    Private Sub chkProizvodni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProizvodni.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()

    End Sub

    Private Sub chkAmbPET_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAmbPET.CheckedChanged

    End Sub

    Private Sub chkAmbPET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAmbPET.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()
    End Sub

    Private Sub chkAmbALFE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAmbALFE.CheckedChanged

    End Sub

    Private Sub chkAmbALFE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAmbALFE.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()
    End Sub

    Private Sub chkAmbSTAKLO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAmbSTAKLO.CheckedChanged

    End Sub

    Private Sub chkAmbSTAKLO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAmbSTAKLO.Click
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Provjera()
    End Sub

    ''' <summary>
    ''' Builds and shows the report from the grids' current data sources. It runs an optional tax
    ''' recap first, then sets the report parameters and hides any footer section whose source is
    ''' empty. The busy indicator is switched off on both the success and the failure path.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' Any exception from the busy indicator is swallowed, so a failure there never stops
        ' printing.
        Try

            ' The busy indicator is called with False at the start of printing and with True
            ' once the report is shown or building it fails.
            modSmartOffice.poruka_radim(False, "", "")
        Catch ex As Exception

        End Try

        ' Stays empty with no columns when the recap is skipped. It is still passed to the recap
        ' subreport, whose footer is then suppressed through zk.
        Dim TempRekPorezaPopust As New DataTable
        ' True only once the recap branch has been entered. It controls whether
        ' ReportFooterSection1 is shown.
        Dim zk As Boolean
        zk = False

        ' VB's And does not short-circuit, so all three conditions are always evaluated. The recap
        ' runs only with the option checked, a cost centre other than -1 selected and at least one
        ' row in the main grid.
        If chkRekPorezaPopusta.Checked = True And cboMT.SelectedValue <> -1 And dgvPregledRobno.Rows.Count > 0 Then
            Try
                ' Set before any database work. If the recap later throws, the footer stays
                ' visible with whatever rows were copied, possibly none.
                zk = True
                Dim sSql As String
                sSql = ""


                Dim cmdUpit As New SqlCommand("", myConnection)
                ' A CommandTimeout of 0 makes SqlCommand wait without limit, because the loops
                ' below issue one INSERT per grid row.
                cmdUpit.CommandTimeout = 0

                Dim TempColumnStopaPDV As New DataColumn("Stopa", GetType(Decimal))
                Dim TempColumnOsnovica As New DataColumn("Osnovica", GetType(Decimal))
                Dim TempColumnIznosPoreza As New DataColumn("IznosPoreza", GetType(Decimal))

                TempRekPorezaPopust.Columns.Add(TempColumnStopaPDV)
                TempRekPorezaPopust.Columns.Add(TempColumnOsnovica)
                TempRekPorezaPopust.Columns.Add(TempColumnIznosPoreza)

                ' A # temp table belongs to the connection session, so the CREATE, the INSERTs and
                ' the DROP must all run through this command on myConnection. The IF OBJECT_ID
                ' guard clears a table left behind when an earlier run failed before its DROP.
                sSql = "IF OBJECT_ID('tempdb..#TempRekPorezaPopust') IS NOT NULL DROP TABLE #TempRekPorezaPopust; " & _
                       "CREATE TABLE #TempRekPorezaPopust ( Stopa decimal(18,2),  Osnovica decimal(18,5), " & _
                       "IznosPoreza decimal(18,5)" & _
                       ")"

                cmdUpit.CommandText = sSql
                cmdUpit.ExecuteNonQuery()

                Dim j As Integer

                Dim KolicinaArtikla As Decimal
                Dim PopustUkupno As Decimal

                ' First pass, one INSERT per grid row holding the row's VAT rate, its base and its
                ' VAT amount. Rows with a zero VAT rate are inserted too.
                For j = 0 To dgvPregledRobno.Rows.Count - 1
                    KolicinaArtikla = 0
                    PopustUkupno = 0
                    ' The discount is spread per unit. For example, PopustUk 12 over Kolicina 4
                    ' gives 3. A zero quantity sets the discount to 0 instead of dividing by zero.
                    KolicinaArtikla = dgvPregledRobno.Rows(j).Cells("Kolicina").Value
                    If KolicinaArtikla = 0 Then
                        PopustUkupno = 0
                    Else
                        PopustUkupno = dgvPregledRobno.Rows(j).Cells("PopustUk").Value / KolicinaArtikla
                    End If

                    Dim TablicaPDV As DataTable
                    ' The first row of the returned table supplies Osnovica and IznosPDV here, and
                    ' IznosPP in the second pass. IIf collapses any non-zero mSUSPDV to 1.
                    TablicaPDV = mIzracunajFinParametre(KolicinaArtikla, PopustUkupno, 0, PDVStopa(PDVID(dgvPregledRobno.Rows(j).Cells("IDArtikla").Value, 0)), PPStopa(PPID(dgvPregledRobno.Rows(j).Cells("IDArtikla").Value), cboMT.SelectedValue), 0, 0, IIf(mSUSPDV = 0, 0, 1), False, 1)

                    sSql = "INSERT INTO #TempRekPorezaPopust (Stopa, Osnovica,IznosPoreza) Values (@Stopa,@Osnovica,@IznosPoreza)"

                    cmdUpit.CommandText = sSql
                    cmdUpit.Parameters.Clear()
                    cmdUpit.Parameters.AddWithValue("@Stopa", PDVStopa(PDVID(dgvPregledRobno.Rows(j).Cells("IDArtikla").Value, 0)))
                    cmdUpit.Parameters.AddWithValue("@Osnovica", CDec(TablicaPDV.Rows(0).Item("Osnovica")))
                    cmdUpit.Parameters.AddWithValue("@IznosPoreza", CDec(TablicaPDV.Rows(0).Item("IznosPDV")))
                    cmdUpit.ExecuteNonQuery()

                Next

                Dim i As Integer
                ' Second pass over the same rows, with identical inputs to mIzracunajFinParametre.
                ' This time it records the PPStopa rate and the IznosPP amount, and only for
                ' articles whose PPStopa for the selected cost centre is non-zero.
                For i = 0 To ((dgvPregledRobno.Rows.Count - 1))
                    KolicinaArtikla = 0
                    PopustUkupno = 0
                    KolicinaArtikla = dgvPregledRobno.Rows(i).Cells("Kolicina").Value
                    If KolicinaArtikla = 0 Then
                        PopustUkupno = 0
                    Else
                        PopustUkupno = dgvPregledRobno.Rows(i).Cells("PopustUk").Value / KolicinaArtikla
                    End If

                    Dim TablicaPDV As DataTable
                    TablicaPDV = mIzracunajFinParametre(KolicinaArtikla, PopustUkupno, 0, PDVStopa(PDVID(dgvPregledRobno.Rows(i).Cells("IDArtikla").Value, 0)), PPStopa(PPID(dgvPregledRobno.Rows(i).Cells("IDArtikla").Value), cboMT.SelectedValue), 0, 0, IIf(mSUSPDV = 0, 0, 1), False, 1)
                    If PPStopa(PPID(dgvPregledRobno.Rows(i).Cells("IDArtikla").Value), cboMT.SelectedValue) <> 0 Then
                        sSql = "INSERT INTO #TempRekPorezaPopust (Stopa, Osnovica,IznosPoreza) Values (@Stopa,@Osnovica,@IznosPoreza)"

                        cmdUpit.CommandText = sSql
                        cmdUpit.Parameters.Clear()
                        ' Rates from both passes share the Stopa column. A PP rate equal to some
                        ' VAT rate therefore lands in the same group after GROUP BY.
                        cmdUpit.Parameters.AddWithValue("@Stopa", PPStopa(PPID(dgvPregledRobno.Rows(i).Cells("IDArtikla").Value), cboMT.SelectedValue))
                        cmdUpit.Parameters.AddWithValue("@Osnovica", CDec(TablicaPDV.Rows(0).Item("Osnovica")))
                        cmdUpit.Parameters.AddWithValue("@IznosPoreza", CDec(TablicaPDV.Rows(0).Item("IznosPP")))
                        cmdUpit.ExecuteNonQuery()
                    End If
                Next

                Dim tablicaRekPorezaPopust As DataTable
                ' Sums base and tax per rate in ascending rate order. For example, rows
                ' (25,100,25), (25,40,10) and (5,20,1) give (5,20,1) and (25,140,35).
                tablicaRekPorezaPopust = SelectResult("Select Stopa,sum(Osnovica) as Osnovica,sum(IznosPoreza) as IznosPoreza from #TempRekPorezaPopust group by Stopa order by Stopa", Nothing, True)

                Dim k As Integer
                ' Copies the grouped rows into the in-memory table so the subreport still has data
                ' after the temp table is dropped below.
                For k = 0 To ((tablicaRekPorezaPopust.Rows.Count - 1))
                    Dim NewRowRekPorezaPopust = TempRekPorezaPopust.NewRow()

                    NewRowRekPorezaPopust("Stopa") = tablicaRekPorezaPopust.Rows(k).Item("Stopa")
                    NewRowRekPorezaPopust("Osnovica") = tablicaRekPorezaPopust.Rows(k).Item("Osnovica")
                    NewRowRekPorezaPopust("IznosPoreza") = tablicaRekPorezaPopust.Rows(k).Item("IznosPoreza")

                    TempRekPorezaPopust.Rows.Add(NewRowRekPorezaPopust)
                Next

                ' Parameters are cleared first because the command still carries the three INSERT
                ' parameters.
                sSql = "DROP Table #TempRekPorezaPopust"

                cmdUpit.CommandText = sSql
                cmdUpit.Parameters.Clear()
                cmdUpit.ExecuteNonQuery()
            Catch ex As Exception
                ' The error is shown but not rethrown, so the report is still built. The temp
                ' table may remain on the session until the guard in the next run drops it.
                XtraMessageBox.Show(MLString.ml_string(5175, "GREŠKA PRI REKAPITULACIJI POREZA IZ POPUSTA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(5176, "PREGLED REALIZACIJE ROBNO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            zk = False
        End If

        Try

            Dim cryRpt As New rptPregledRealizacijeRobno

            ' The subreports and the main report bind directly to the objects the grids use as
            ' DataSource. If a filter click has just cleared a grid, that source is Nothing.
            cryRpt.Subreports("subrptOtpis").SetDataSource(dgvOtpisi.DataSource)
            cryRpt.Subreports("subrptRekPorezaPopust").SetDataSource(TempRekPorezaPopust)
            cryRpt.Subreports("subrptVPR").SetDataSource(dgvVPR.DataSource)
            cryRpt.Subreports("subrptOtpremnica").SetDataSource(dgvOtpremnica.DataSource)
            cryRpt.SetDataSource(dgvPregledRobno.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = cryRpt
            ' Captions come from MLString.ml_string, which takes a text id and a default text.
            cryRpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6677, "ROBNO MATERIJALNI PREGLED REALIZACIJE"))
            cryRpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            cryRpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            cryRpt.SetParameterValue("mNaplatnoMjesto", MLString.ml_string(6401, "Naplatno mjesto - kasa:"))
            cryRpt.SetParameterValue("mDjelatnik", MLString.ml_string(6678, "Djelatnik - operator:"))
            cryRpt.SetParameterValue("mOdjel", MLString.ml_string(77, "Odjel:"))
            cryRpt.SetParameterValue("mIdentifikator", MLString.ml_string(2147, "Identifikator:"))
            cryRpt.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
            cryRpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            cryRpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            cryRpt.SetParameterValue("mNV", MLString.ml_string(6679, "Nab.vrijednost"))
            cryRpt.SetParameterValue("mMPvrijednost", MLString.ml_string(2155, "MP vrijednost"))
            cryRpt.SetParameterValue("mProsjecnaProdaja", MLString.ml_string(6680, "Prosj.prodaja"))
            cryRpt.SetParameterValue("mProsjecnaNabava", MLString.ml_string(6681, "Prosj.nabava"))
            cryRpt.SetParameterValue("mPopustUK", MLString.ml_string(6682, "PopustUK"))
            cryRpt.SetParameterValue("mUkupno", MLString.ml_string(2220, "Ukupno:"))

            ' Company header values come from the shared modSmartOffice fields rather than from
            ' this form.
            cryRpt.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
            cryRpt.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
            cryRpt.SetParameterValue("Tel", modSmartOffice.mTelefon)
            cryRpt.SetParameterValue("Fax", modSmartOffice.mFax)
            cryRpt.SetParameterValue("Ziro", modSmartOffice.mZiro)
            cryRpt.SetParameterValue("MB", modSmartOffice.mOIB)
            cryRpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            cryRpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            cryRpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            cryRpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

            cryRpt.SetParameterValue("MT", lblMTNaziv.Text)
            cryRpt.SetParameterValue("Kasa", cboKasa.Text)
            ' If none of the three article-type radio buttons is checked, VrstaArtikla is left
            ' unset.
            If rbTrgoArtikli.Checked = True Then
                cryRpt.SetParameterValue("VrstaArtikla", MLString.ml_string(5177, "Prodajni,trgovački artikli"))
            ElseIf rbSastojci.Checked = True Then
                cryRpt.SetParameterValue("VrstaArtikla", MLString.ml_string(5178, "Nabavni artikli - sastojci"))
            ElseIf rbSasProizvodni.Checked = True Then
                cryRpt.SetParameterValue("VrstaArtikla", MLString.ml_string(5179, "Proizvodni sastojci"))
            End If

            cryRpt.SetParameterValue("Operator", lblOperNaziv.Text)
            cryRpt.SetParameterValue("Odjel", lblOdjelNaziv.Text)
            cryRpt.SetParameterValue("Identifikator", lblIdentNaziv.Text)

            ' The representation note applies only to trade articles. The two ingredient modes set
            ' Dodatno to an empty string, and any other combination leaves it unset.
            If rbTrgoArtikli.Checked = True And rbSaRep.Checked = True Then
                cryRpt.SetParameterValue("Dodatno", MLString.ml_string(2303, "Pregled s reprezentacijom"))
            ElseIf rbTrgoArtikli.Checked = True And rbBezRep.Checked = True Then
                cryRpt.SetParameterValue("Dodatno", MLString.ml_string(2302, "Pregled bez reprezentacije"))
            ElseIf rbSastojci.Checked = True Then
                cryRpt.SetParameterValue("Dodatno", "")
            ElseIf rbSasProizvodni.Checked = True Then
                cryRpt.SetParameterValue("Dodatno", "")
            End If

            ' Joins the closed or open traffic caption with an optional second line for tax rate
            ' 2. With rbZakljuceni and chkPDV2 both checked, the result is the closed caption, a
            ' line break, then the rate-2 caption.
            cryRpt.SetParameterValue("Status", CType(IIf(rbZakljuceni.Checked = True, MLString.ml_string(5180, "ZAKLJUČENI PROMET"), MLString.ml_string(5181, "NEZAKLJUČENI PROMET")), String) & CType(IIf(chkPDV2.Checked = True, vbCrLf & MLString.ml_string(5182, "REALIZACIJA PO POREZNOJ STOPI 2 (npr. dostava, za van itd...)"), ""), String))
            ' Footer stamp built from the major, minor and build version numbers, the machine
            ' name, the user name and the current time formatted as dd.MM.yyyy HH:mm:ss.
            cryRpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            cryRpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            cryRpt.SetParameterValue("DatumDo", dtpDatumDo.Value)

            ' Footer sections map to sources as follows: 3 is write-offs, 2 is VPR, 4 is
            ' Otpremnica and 1 is the tax recap. Each is hidden when its source is empty or, for
            ' the recap, when it did not run.
            If dgvOtpisi.Rows.Count = 0 Then
                cryRpt.ReportFooterSection3.SectionFormat.EnableSuppress = True
            End If
            If dgvVPR.Rows.Count = 0 Then
                cryRpt.ReportFooterSection2.SectionFormat.EnableSuppress = True
            End If
            If dgvOtpremnica.Rows.Count = 0 Then
                cryRpt.ReportFooterSection4.SectionFormat.EnableSuppress = True
            End If
            If zk = False Then
                cryRpt.ReportFooterSection1.SectionFormat.EnableSuppress = True
            End If
            ' frmCR is reused for every print, and its viewer already received the report source
            ' above.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            ' The True call closes the busy state opened by the False call at the start of this
            ' method.
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The busy state is also closed on failure, before the error is shown, so the
            ' indicator does not stay active.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(5176, "PREGLED REALIZACIJE ROBNO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#Region "svi artikli"

    ''' <summary>
    ''' Checking the box disables and clears the EAN input and shows the all-articles caption.
    ''' Unchecking re-enables the input and moves focus to it. The PLU label is reset to "0" in both
    ''' directions.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        If chkSviArtikli.Checked = True Then
            txtEAN.Enabled = False
            txtEAN.Clear()
            lblNazivArtikla.Text = MLString.ml_string(5024, "ODABRANI SU SVI ARTIKLI")
            lblPLU.Text = "0"
        Else
            txtEAN.Enabled = True
            txtEAN.Clear()
            lblNazivArtikla.Text = ""
            lblPLU.Text = "0"
            txtEAN.Focus()
        End If
    End Sub

#End Region

    Private Sub rbBezRep_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbBezRep.CheckedChanged

    End Sub

    Private Sub rbSaRep_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbSaRep.CheckedChanged

    End Sub

    ''' <summary>
    ''' Unlike the filter handlers above, this clears only the main grid and does not call Provjera.
    ''' The VPR, Otpremnica and Otpisi grids keep their data.
    ''' </summary>
    Private Sub chkSviArtikli_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkSviArtikli.Click
        dgvPregledRobno.DataSource = Nothing
    End Sub

End Class
