' Event handlers that switch the tax mode (PDV 1 or 2, with or without PP) on every item of the
' document whose ID is in nudID, and rewrite each item's stored tax IDs, rates and amounts. The
' rbPDV1, rbPDV2 and chkPP clicks first check that btnZakljuci is enabled and ask for
' confirmation, then call PostaviPoreze. PostaviPoreze reads the items, updates the header tables,
' recalculates each item row and then refreshes the form. The steps share myConnection,
' nudID.Value and the chkTrg and chkOtpremnica flags.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cboMTDrugeDrzave_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTDrugeDrzave.LostFocus


    End Sub

    Private Sub cboMTDrugeDrzave_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTDrugeDrzave.SelectedIndexChanged
    End Sub

    Private Sub cboOslobodjenja_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboOslobodjenja.SelectedValueChanged


    End Sub

    Private Sub frmRacun_Virman_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Set only once the form is first displayed, so code elsewhere can tell that loading has
        ' finished.
        mFormLoaded = True
    End Sub

    ''' <summary>
    ''' PDV chooses the VAT variant: a value of 2 makes the article tax lookup receive True. PP
    ''' turns the consumption tax on or off. Does nothing when chkTrg is checked or the document has
    ''' no items.
    ''' </summary>
    Private Sub PostaviPoreze(ByVal PDV As Integer, ByVal PP As Boolean)
        If chkTrg.Checked = True Then
            Exit Sub
        End If

        Dim Query As String = ""
        ' One command on the shared connection is reused for every statement below by swapping its
        ' CommandText.
        Dim Komanda As New SqlClient.SqlCommand("", myConnection)
        Try

            Dim dt As DataTable
            ' The item rows come from OtpremnicaS when chkOtpremnica is checked. Otherwise they
            ' come from VPRStavkeValuta for a foreign-currency document with mDevizniRac_Devize
            ' set, and from VPRStavke in all other cases. Each query is ordered by BrStavke.
            If chkOtpremnica.Checked = False Then
                If Devizni = True And mDevizniRac_Devize = True Then
                    dt = SelectResult(" Select VPRStavkeValuta.ID,VPRStavkeValuta.BrStavke,VPRStavkeValuta.IDArtikla,VPRStavkeValuta.Kolicina,VPRStavkeValuta.NC,VPRStavkeValuta.RabatIznos,VPRStavkeValuta.Marza,VPRStavkeValuta.MarzaIznos, VPRStavkeValuta.PDVID,VPRStavkeValuta.PDVStopa,VPRStavkeValuta.PDVIznos,VPRStavkeValuta.Ambalaza,VPRStavkeValuta.MPC,VPRStavkeValuta.VPC,VPRStavkeValuta.Rabat,VPRStavkeValuta.FakturnaCijena,VPRStavkeValuta.EAN,  case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as NazivArtikla, VPRStavkeValuta.Napomena,VPRStavkeValuta.JMJ, VPRStavkeValuta.Kolicina*VPRStavkeValuta.FakturnaCijena as Iznos,Artikli.Vrsta,VPRStavkeValuta.PPID,VPRStavkeValuta.PPStopa,VPRStavkeValuta.PPIznos from VPRStavkeValuta inner join Artikli on Artikli.ID = VPRStavkeValuta.IDArtikla where VPRStavkeValuta.ID=" & nudID.Value & " order by VPRStavkeValuta.BrStavke", Nothing, True)
                Else
                    dt = SelectResult(" Select VPRStavke.ID,VPRStavke.BrStavke,VPRStavke.IDArtikla,VPRStavke.Kolicina,VPRStavke.NC,VPRStavke.RabatIznos,VPRStavke.Marza,VPRStavke.MarzaIznos, VPRStavke.PDVID,VPRStavke.PDVStopa,VPRStavke.PDVIznos,VPRStavke.Ambalaza,VPRStavke.MPC,VPRStavke.VPC,VPRStavke.Rabat,VPRStavke.FakturnaCijena,VPRStavke.EAN,  case when VPRStavke.NazivArtikla<>Artikli.Naziv then VPRStavke.NazivArtikla else case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla, VPRStavke.Napomena,VPRStavke.JMJ, VPRStavke.Kolicina*VPRStavke.FakturnaCijena as Iznos,Artikli.Vrsta,VPRStavke.PPID,VPRStavke.PPStopa,VPRStavke.PPIznos from VPRStavke inner join Artikli on Artikli.ID = VPRStavke.IDArtikla where VPRStavke.ID=" & nudID.Value & " order by VPRStavke.BrStavke", Nothing, True)

                End If
            Else
                dt = SelectResult(" Select OtpremnicaS.ID,OtpremnicaS.BrStavke,OtpremnicaS.IDArtikla,OtpremnicaS.Kolicina,OtpremnicaS.NC,OtpremnicaS.RabatIznos,OtpremnicaS.Marza,OtpremnicaS.MarzaIznos, OtpremnicaS.PDVID,OtpremnicaS.PDVStopa,OtpremnicaS.PDVIznos,OtpremnicaS.Ambalaza,OtpremnicaS.MPC,OtpremnicaS.VPC,OtpremnicaS.Rabat,OtpremnicaS.FakturnaCijena,OtpremnicaS.EAN,  case when OtpremnicaS.NazivArtikla<>Artikli.Naziv then OtpremnicaS.NazivArtikla else case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla, OtpremnicaS.Napomena,OtpremnicaS.JMJ, OtpremnicaS.Kolicina*OtpremnicaS.FakturnaCijena as Iznos,Artikli.Vrsta,OtpremnicaS.PPID,OtpremnicaS.PPStopa,OtpremnicaS.PPIznos from OtpremnicaS inner join Artikli on Artikli.ID = OtpremnicaS.IDArtikla where OtpremnicaS.ID=" & nudID.Value & " order by OtpremnicaS.BrStavke", Nothing, True)
            End If

            If dt.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim iRowCount As Integer
            Try
                ' The new mode goes into both header tables, VPRGlava and OtpremnicaG, under the
                ' same ID. Any exception from these two updates is caught here and left unhandled,
                ' so the per-item recalculation still runs.
                Query = "Update VPRGlava set PDV=" & PDV & ", PP=" & IIf(PP = True, 1, 0) & " where ID=" & nudID.Value

                Komanda.CommandText = Query
                Komanda.ExecuteNonQuery()

                Query = "Update OtpremnicaG set PDV=" & PDV & ", PP=" & IIf(PP = True, 1, 0) & " where ID=" & nudID.Value
                Komanda.CommandText = Query
                Komanda.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            For iRowCount = 0 To dt.Rows.Count - 1
                Dim IDArtikla As Long = dt.Rows(iRowCount).Item("IDArtikla")
                Dim BrStavke As Integer = dt.Rows(iRowCount).Item("BrStavke")

                Dim VPC As Decimal = dt.Rows(iRowCount).Item("VPC")
                Dim Rabat As Decimal = dt.Rows(iRowCount).Item("RabatIznos")
                ' Each row's tax ID and rate are looked up again from its article, so values
                ' already stored on the row are not used.
                Dim NPDVID As Integer = modSmartOffice.PDVID(IDArtikla, IIf(PDV = 2, True, False))
                Dim NPDVStopa As Decimal = modSmartOffice.PDVStopa(NPDVID)

                Dim NPPID As Integer
                Dim NPPStopa As Decimal

                ' With PP off, both the PP ID and the PP rate are written as 0, which makes
                ' PPIznos 0 as well.
                If PP = False Then
                    NPPID = 0
                    NPPStopa = 0
                Else
                    NPPID = modSmartOffice.PPID(IDArtikla)
                    NPPStopa = modSmartOffice.PPStopa(NPPID, cboMT.SelectedValue)
                End If


                If chkOtpremnica.Checked = True Then

                    ' Tax amounts are computed from the net price, (VPC - RabatIznos) * rate /
                    ' 100. For example, VPC 100, RabatIznos 10 and rate 25 give 22.5. Replace
                    ' turns a comma decimal separator into a point, so "22,5" goes into the SQL
                    ' text as 22.5. The row is matched on document ID, article and item number
                    ' together.
                    Query = " UPDATE OtpremnicaS SET PDVID=" & NPDVID & ", PDVStopa=" & Replace(NPDVStopa, ",", ".") & ", PPID=" & NPPID & ", PPStopa=" & Replace(NPPStopa, ",", ".") & ", PDVIznos=" & Replace((((VPC - Rabat) * NPDVStopa) / 100), ",", ".") & ", PPIznos=" & Replace((((VPC - Rabat) * NPPStopa) / 100), ",", ".") & " where OtpremnicaS.ID=" & nudID.Value & " and OtpremnicaS.IDArtikla=" & IDArtikla & " and OtpremnicaS.BrStavke=" & BrStavke
                    Komanda.CommandText = Query
                    Komanda.ExecuteNonQuery()

                Else
                    ' In invoice mode the same values are written to VPRStavke and then to
                    ' OtpremnicaS, keeping matching rows of both tables in step.
                    Query = " UPDATE VPRStavke SET PDVID=" & NPDVID & ", PDVStopa=" & Replace(NPDVStopa, ",", ".") & ", PPID=" & NPPID & ", PPStopa=" & Replace(NPPStopa, ",", ".") & ", PDVIznos=" & Replace((((VPC - Rabat) * NPDVStopa) / 100), ",", ".") & ", PPIznos=" & Replace((((VPC - Rabat) * NPPStopa) / 100), ",", ".") & " where VPRStavke.ID=" & nudID.Value & " and VPRStavke.IDArtikla=" & IDArtikla & " and VPRStavke.BrStavke=" & BrStavke

                    Komanda.CommandText = Query
                    Komanda.ExecuteNonQuery()

                    Query = " UPDATE OtpremnicaS SET PDVID=" & NPDVID & ", PDVStopa=" & Replace(NPDVStopa, ",", ".") & ", PPID=" & NPPID & ", PPStopa=" & Replace(NPPStopa, ",", ".") & ", PDVIznos=" & Replace((((VPC - Rabat) * NPDVStopa) / 100), ",", ".") & ", PPIznos=" & Replace((((VPC - Rabat) * NPPStopa) / 100), ",", ".") & " where OtpremnicaS.ID=" & nudID.Value & " and OtpremnicaS.IDArtikla=" & IDArtikla & " and OtpremnicaS.BrStavke=" & BrStavke

                    Komanda.CommandText = Query
                    Komanda.ExecuteNonQuery()
                End If
            Next

            ' After all rows are written, the form reloads the document, redisplays the items and
            ' starts a new entry with focus on the EAN field.
            PostaviRacun()
            PrikaziStavke()
            NovaStavka()
            txtEAN.Select()

        Catch ex As Exception

            ' Any failure while reading the items or updating a row stops the loop and shows the
            ' error message.
            XtraMessageBox.Show(MLString.ml_string(5584, "GREŠKA PRI IZRAČUNU POREZA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub rbPDV1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPDV1.Click

        ' Changes are allowed only while btnZakljuci is enabled.
        If btnZakljuci.Enabled = False Then
            Exit Sub
        End If

        If XtraMessageBox.Show(MLString.ml_string(5585, "PROMJENA POREZA NA SVIM STAVKAMA - PDV 1 !") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3347, "PAŽNJA!"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The current chkPP state is passed along, so switching the PDV variant keeps the
        ' consumption tax setting.
        PostaviPoreze(1, chkPP.Checked)
    End Sub

    Private Sub rbPDV2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPDV2.Click

        If btnZakljuci.Enabled = False Then
            Exit Sub
        End If

        If XtraMessageBox.Show(MLString.ml_string(5586, "PROMJENA POREZA NA SVIM STAVKAMA - PDV 2 !") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3347, "PAŽNJA!"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        PostaviPoreze(2, chkPP.Checked)
    End Sub

    Private Sub chkPP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPP.Click

        If btnZakljuci.Enabled = False Then
            ' Click fires after the checkbox has already toggled. Toggling it back undoes the
            ' user's change when no change is allowed.
            chkPP.Checked = Not chkPP.Checked
            Exit Sub
        End If

        If XtraMessageBox.Show(MLString.ml_string(5587, "PROMJENA POREZA NA POTROŠNJU NA SVIM STAVKAMA - PP !") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3347, "PAŽNJA!"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            ' Declining the confirmation also reverts the toggle, so the checkbox still matches
            ' the stored mode.
            chkPP.Checked = Not chkPP.Checked
            Exit Sub
        End If

        ' The PDV variant is taken from the radio buttons: 1 if rbPDV1 is checked, otherwise 2.
        PostaviPoreze(IIf(rbPDV1.Checked = True, 1, 2), chkPP.Checked)
    End Sub

    Private Sub btnUMR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUMR.Click
        ' Printing needs at least one item in dgvRacuni. With an empty grid, a message is shown
        ' and IspisUMR is not called.
        If dgvRacuni.RowCount = 0 Then
            Poruka(MLString.ml_string(4664, "DOKUMENT NEMA STAVAKA"))
            Application.DoEvents()
            Exit Sub
        Else
            IspisUMR()
        End If


    End Sub
End Class
