' Lets the user pick a cost centre, a partner, a date range and a document kind, then prints the
' rows already shown in dgvRekapitulacija as a Crystal report in frmCR. Load fills both combo
' boxes from the database and reads defaults with GetSetting. The radio buttons' CheckedChanged
' handlers relabel and refill the second combo, cboDobavljac, which holds suppliers, customers or
' cost centres depending on which filler ran last. btnIspis_Click builds the title from the
' checked radio button, binds the grid's data source, sets every report parameter and adjusts the
' amount columns.
Imports DevExpress.XtraReports.UI
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmRekapitulacijaDokumenata
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmRekapitulacijaDokumenata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The UNION adds a row with value 0 that stands for "all cost centres"; only active
        ' centres (Aktivan=1) are listed after it.
        cboMT.DataSource = SelectResult("Select 0 as MT, ' - SVA MJESTA TROŠKA -' as NazivMT from MT UNION select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Val turns a missing or non-numeric DefMT setting into 0, so the "all cost centres" row
        ' is selected by default.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        cboDobavljac.DataSource = SelectResult("SELECT 0 as ID, '- SVI DOBAVLJAČI -' as NazivTvrtke from Adresar UNION SELECT ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"

        ' The default period runs from 1 January of the current year to today.
        dtpDatumOd.Value = DateSerial(Now.Year, 1, 1)
        dtpDatumDo.Value = Now.Date

        ' A DefApp of "0" or "2" selects trade mode, and any other value selects hospitality.
        ' rbZapisnik is made visible in both branches.
        Select Case GetSetting("Bratenex", "OM", "DefApp", "0")
            Case "0", "2"
                rbTrgovina.Checked = True
                rbZapisnik.Visible = True
            Case Else
                rbUgostiteljstvo.Checked = True
                rbZapisnik.Visible = True
        End Select

        ' Consignment filtering is enabled only when the setting is exactly "1".
        Select Case GetSetting("Bratenex", "OM", "Konsignacija", "0")
            Case "1"
                rbKonsignacija.Enabled = True
            Case Else
                rbKonsignacija.Enabled = False
        End Select

        ' The button starts hidden. Only rbMedjusklU_CheckedChanged can show it.
        btnMedjuIzlaz.Visible = False
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' The report is bound to the grid's data source, so nothing is printed until the grid has
        ' been filled.
        If dgvRekapitulacija.RowCount = 0 Then Exit Sub

        Dim rpt As rptRekapitulacijaDokumenata
        Dim VrstaDokumenta As String
        Try
            ' Any failure of the busy-message call is ignored so that printing still goes ahead.
            poruka_radim(False, "", "")
        Catch ex As Exception
            'Do nothing
        End Try

        Try
            ' The title comes from the first checked radio button, in this order, and stays empty
            ' if none is checked. Only incoming receipts, returns, inter-warehouse entries and
            ' exits, and delivery notes have a consignment variant. "IZDATNICE" bypasses
            ' ml_string, so it is not looked up for translation.
            VrstaDokumenta = ""
            If rbPrimke.Checked Then
                If rbKonsignacija.Checked Then
                    VrstaDokumenta = ml_string(5620, "PRIMKE KONSIGNACIJA")
                Else
                    VrstaDokumenta = ml_string(5621, "PRIMKE")
                End If

            ElseIf rbPovrati.Checked Then
                If rbKonsignacija.Checked Then
                    VrstaDokumenta = ml_string(5622, "ODJAVE KONSIGNACIJE")
                Else
                    VrstaDokumenta = ml_string(5623, "POVRATI DOBAVLJAČU")
                End If

            ElseIf rbMedjusklU.Checked Then
                If rbKonsignacija.Checked Then
                    VrstaDokumenta = ml_string(5624, "MEĐUSKLADIŠNI ULAZI KONSIGNACIJA")
                Else
                    VrstaDokumenta = ml_string(5625, "MEĐUSKLADIŠNI ULAZI")
                End If

            ElseIf rbMedjusklI.Checked Then
                If rbKonsignacija.Checked Then
                    VrstaDokumenta = ml_string(5626, "MEĐUSKLADIŠNI IZLAZI KONSIGNACIJA")
                Else
                    VrstaDokumenta = ml_string(5627, "MEĐUSKLADIŠNI IZLAZI")
                End If

            ElseIf rbOtpisi.Checked Then
                VrstaDokumenta = ml_string(5628, "OTPISI")

            ElseIf rbnt_donacije.Checked Then
                VrstaDokumenta = ml_string(5629, "OTPISI DONACIJE")

            ElseIf rbSastavnice.Checked Then
                VrstaDokumenta = ml_string(5630, "SASTAVNICE")

            ElseIf rbVPRacuni.Checked Then
                VrstaDokumenta = ml_string(5517, "VP RAČUNI")

            ElseIf rbOtpremnice.Checked Then
                If rbKonsignacija.Checked Then
                    VrstaDokumenta = ml_string(5631, "OTPREMNICE KONSIGNACIJA")
                Else
                    VrstaDokumenta = ml_string(5632, "OTPREMNICE")
                End If

            ElseIf rbPonude.Checked Then
                VrstaDokumenta = ml_string(5633, "PONUDE")

            ElseIf rbInventure.Checked Then
                VrstaDokumenta = ml_string(5634, "INVENTURE")

            ElseIf rbZapisnik.Checked Then
                VrstaDokumenta = ml_string(5635, "ZAPISNICI O PROMJENI CIJENA")

            ElseIf rbIzdatnice.Checked Then
                VrstaDokumenta = "IZDATNICE"

            End If

            ' The viewer is given the report before the parameters are set. Each parameter name
            ' must exist in the report definition, or SetParameterValue throws and the Catch below
            ' handles it.
            rpt = New rptRekapitulacijaDokumenata
            rpt.SetDataSource(dgvRekapitulacija.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            rpt.SetParameterValue("NaslovDokumenta", ml_string(6780, "REKAPITULACIJA DOKUMENATA"))

            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mDokumenti", ml_string(6781, "Dokumenti:"))

            rpt.SetParameterValue("mBrDok", ml_string(6782, "Broj dok"))
            rpt.SetParameterValue("mDatum", ml_string(445, "Datum"))
            rpt.SetParameterValue("mOpis", ml_string(719, "Opis"))

            rpt.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))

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

            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("VrstaDokumenta", VrstaDokumenta)
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)

            ' Produces a footer such as " SmartOffice Ver:Major.Minor.Build, machine name, user
            ' name, dd.MM.yyyy HH:mm:ss", built from the running assembly's version and the
            ' current machine and user.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

            ' Wholesale invoices, delivery notes and offers show three amount columns: without the
            ' return fee, the fee itself, and with the fee. Their first amount column and its
            ' totals move to 7220 to leave room for the other two.
            If rbVPRacuni.Checked Or rbOtpremnice.Checked Or rbPonude.Checked Then
                rpt.SetParameterValue("Iznos", "Iznos bez povratne naknade")
                rpt.SetParameterValue("IznosAmb", "Iznos povratne naknade")
                rpt.SetParameterValue("IznosSAmb", "Iznos s povratnom naknadom")

                rpt.Section2.ReportObjects("Iznos1").Left = 7220
                rpt.Section3.ReportObjects("Uk1").Left = 7220
                rpt.GroupFooterSection1.ReportObjects("RTotal01").Left = 7220
                rpt.Section4.ReportObjects("SumofUk1").Left = 7220

            Else
                ' Other document kinds have a single amount column at 9730. The fee columns and
                ' their totals are collapsed to zero width so they print nothing.
                rpt.SetParameterValue("Iznos", "Iznos")
                rpt.SetParameterValue("IznosAmb", "")
                rpt.SetParameterValue("IznosSAmb", "")

                rpt.Section2.ReportObjects("Iznos1").Left = 9730
                rpt.Section3.ReportObjects("Uk1").Left = 9730
                rpt.GroupFooterSection1.ReportObjects("RTotal01").Left = 9730
                rpt.Section4.ReportObjects("SumofUk1").Left = 9730

                rpt.Section2.ReportObjects("IznosAmb2").Width = 0
                rpt.Section2.ReportObjects("IznosSAmb2").Width = 0
                rpt.Section3.ReportObjects("IznosAmb1").Width = 0
                rpt.Section3.ReportObjects("IznosSAmb1").Width = 0
                rpt.GroupFooterSection1.ReportObjects("RTotal11").Width = 0
                rpt.GroupFooterSection1.ReportObjects("RTotal21").Width = 0
                rpt.Section4.ReportObjects("SumofIznosAmb1").Width = 0
                rpt.Section4.ReportObjects("SumofIznosSAmb1").Width = 0
            End If

            ' frmCR is used through its default instance, so the same viewer window is reused for
            ' each print.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' On any error the busy message is cleared (the True flag) before the exception text
            ' is shown.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the partner combo with suppliers (Dobavljac=1), plus an ID 0 row meaning "all
    ''' suppliers".
    ''' </summary>
    Private Sub NapuniDobavljace()
        cboDobavljac.DataSource = SelectResult("SELECT 0 as ID, '- SVI DOBAVLJAČI -' as NazivTvrtke from Adresar UNION SELECT ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"
    End Sub

    ''' <summary>
    ''' Same shape as NapuniDobavljace but lists customers (Kupac=1) in the same combo, with ID 0
    ''' meaning "all customers".
    ''' </summary>
    Private Sub NapuniKupce()
        cboDobavljac.DataSource = SelectResult("SELECT 0 as ID, '- SVI KUPCI -' as NazivTvrtke from Adresar UNION SELECT ID,NazivTvrtke from Adresar WHERE Kupac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"
    End Sub

    ''' <summary>
    ''' Reuses the partner combo for cost centres and excludes the one passed in, so the two ends of
    ''' a transfer cannot be the same. For example, mMT = 3 yields "MT &lt;&gt; 3", while the 0
    ''' "all" row is always kept. The display and value members switch to NazivMT and MT.
    ''' </summary>
    Private Sub NapuniMT(ByVal mMT As Long)
        cboDobavljac.DataSource = SelectResult("Select 0 as MT, ' - SVA MJESTA TROŠKA -' as NazivMT from MT UNION Select MT,NazivMT from MT where Aktivan=1 and MT <> " & mMT & " order by NazivMT", Nothing, True)
        cboDobavljac.DisplayMember = "NazivMT"
        cboDobavljac.ValueMember = "MT"
    End Sub

    ''' <summary>
    ''' The handler runs both when the button becomes checked and when it is unchecked. The Else
    ''' branch disables the partner combo when the user leaves this document kind.
    ''' </summary>
    Private Sub rbPrimke_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPrimke.CheckedChanged
        If rbPrimke.Checked Then
            lblMT.Text = "Mjesto troška:"
            lblKupacDobav.Text = "Dobavljač:"
            lblKupacDobav.Visible = True
            cboDobavljac.Visible = True
            NapuniDobavljace()
            cboDobavljac.Enabled = True
        Else
            cboDobavljac.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Same as rbPrimke, but the labels go through ml_string.
    ''' </summary>
    Private Sub rbPovrati_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPovrati.CheckedChanged
        If rbPovrati.Checked Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Text = ml_string(520, "Dobavljač:")
            lblKupacDobav.Visible = True
            cboDobavljac.Visible = True
            NapuniDobavljace()
            cboDobavljac.Enabled = True
        Else
            cboDobavljac.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' For inter-warehouse entries, the main combo is the destination and the second combo is the
    ''' source. btnMedjuIzlaz is shown only for non-consignment entries with a specific (non-zero)
    ''' cost centre, and is hidden again when this button is unchecked.
    ''' </summary>
    Private Sub rbMedjusklU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMedjusklU.CheckedChanged
        If rbMedjusklU.Checked Then
            If Not rbKonsignacija.Checked Then
                If cboMT.SelectedValue <> 0 Then btnMedjuIzlaz.Visible = True
            End If
            lblMT.Text = ml_string(2937, "Dopremno:")
            lblKupacDobav.Text = ml_string(2938, "Otpremno:")
            lblKupacDobav.Visible = True
            cboDobavljac.Visible = True
            cboDobavljac.Enabled = True
            NapuniMT(cboMT.SelectedValue)
        Else
            btnMedjuIzlaz.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This is the mirror of rbMedjusklU: the main combo is the source and the second combo the
    ''' destination. Nothing happens when it is unchecked, and btnMedjuIzlaz is not touched here.
    ''' </summary>
    Private Sub rbMedjusklI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMedjusklI.CheckedChanged
        If rbMedjusklI.Checked Then
            lblMT.Text = ml_string(2938, "Otpremno:")
            lblKupacDobav.Text = ml_string(2937, "Dopremno:")
            lblKupacDobav.Visible = True
            cboDobavljac.Visible = True
            cboDobavljac.Enabled = True
            NapuniMT(cboMT.SelectedValue)
        Else
        End If

    End Sub

    ''' <summary>
    ''' Write-offs, donations and bills of materials have no partner filter, so the partner label
    ''' and combo are hidden. They stay hidden until a handler that shows them runs.
    ''' </summary>
    Private Sub rbOtpisi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOtpisi.CheckedChanged
        If rbOtpisi.Checked Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Visible = False
            cboDobavljac.Visible = False
        End If
    End Sub

    Private Sub rbDonacije_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnt_donacije.CheckedChanged
        If rbnt_donacije.Checked Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Visible = False
            cboDobavljac.Visible = False
        End If
    End Sub

    Private Sub rbSastavnice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSastavnice.CheckedChanged
        If rbSastavnice.Checked Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Visible = False
            cboDobavljac.Visible = False
        End If
    End Sub


    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown

    End Sub

    ''' <summary>
    ''' For transfers, leaving the cost-centre combo refills the second combo so that it excludes
    ''' the newly chosen centre. Replacing the data source discards the second combo's previous
    ''' selection.
    ''' </summary>
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        If rbMedjusklI.Checked Or rbMedjusklU.Checked Then
            NapuniMT(cboMT.SelectedValue)
        End If
    End Sub


    ''' <summary>
    ''' Selecting "all cost centres" (0) hides the transfer button. Any exception from the
    ''' comparison, such as one raised while the combo is still being bound, is ignored.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        Try
            If cboMT.SelectedValue = 0 Then btnMedjuIzlaz.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboDobavljac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus

    End Sub

    Private Sub cboDobavljac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus

    End Sub

    Private Sub cboDobavljac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.SelectedIndexChanged

    End Sub

    Private Sub rbTrgovina_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTrgovina.CheckedChanged

    End Sub

End Class
