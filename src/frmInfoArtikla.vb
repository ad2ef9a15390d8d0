''' <summary>
''' Shows a modal summary of one article. InfoArtikla reads the article row, fills three grids
''' (composition via DajNorm, active prices per cost center and entry/sale statistics per cost
''' center) from SQL built around the ID, and only then opens the dialog. When no article row
''' matches, the form closes without ever being shown.
''' </summary>
Public Class frmInfoArtikla


    Private Sub frmInfoArtikla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Populates and displays in one call, blocking until the user closes the dialog; callers
    ''' should use this instead of Show or ShowDialog.
    ''' </summary>
    Public Sub InfoArtikla(ByVal IDArtikla As Long)
        Dim DT As DataTable = SelectResult("select Naziv, Aktivan, porez, PPDa, PP,vrsta from Artikli where id=" & IDArtikla, Nothing, True)

        ' No matching article: the form is closed unshown and the caller gets no dialog.
        If DT.Rows.Count = 0 Then
            Me.Close()
        Else
            lblNazivArtikla.Text = DT.Rows(0)("Naziv")
            ' Exactly one of the two pictures stays visible, matching the selected radio button.
            If DT.Rows(0)("Aktivan") = True Then
                rbAktivanDA.Checked = True
                picAktivan.Visible = True
                picNeaktivan.Visible = False
            Else
                rbAktivanNE.Checked = True
                picAktivan.Visible = False
                picNeaktivan.Visible = True
            End If

            dgvNormativ.DataSource = DajNorm(-1, IDArtikla)
            ' Clearing after binding keeps the first row from appearing highlighted.
            dgvNormativ.ClearSelection()

            ' Types 9 and 96 get an empty price grid, type 0 gets prices, and any other type
            ' leaves dgvCijene unchanged.
            If DT.Rows(0)("vrsta") = 9 Or DT.Rows(0)("vrsta") = 96 Then
                dgvCijene.DataSource = Nothing
                dgvCijene.ClearSelection()
            ElseIf DT.Rows(0)("vrsta") = 0 Then
                ' One row per cost center and retail price from active price-list rows; MAX
                ' collapses name and tax rates repeated by the joins, and PP falls back to 0 when
                ' the cost center has no MTPP rate.
                dgvCijene.DataSource = SelectResult("SELECT c.mt, MAX(mt.NazivMT) NazivMT,c.MPC1 MPC," & _
                                                    "MAX(pdv.Stopa) PDV, MAX(ISNULL(mtpp.Stopa,0)) PP FROM dbo.Cjenik c LEFT JOIN dbo.MT ON c.mt=mt.MT" & _
                                                    " LEFT JOIN dbo.artikli a ON c.idartikla=a.id LEFT JOIN dbo.PoreziPDV pdv ON a.porez=pdv.ID " & _
                                                    " LEFT JOIN dbo.PoreziPP pp ON a.pp=pp.id LEFT JOIN dbo.MTPP mtpp ON c.mt=mtpp.MT AND pp.id=mtpp.PPID " & _
                                                    " WHERE c.Aktivan = 1 And c.IDArtikla=" & IDArtikla & " GROUP BY c.mt,c.mpc1", Nothing, True)
                dgvCijene.ClearSelection()
            End If

            ' Receipts and inbound transfers supply entry columns, while sales are summed per
            ' sales document; grouping by cost center gives min/max, e.g. sales of 2 and 3 pieces
            ' yield NajmanjiIzlaz 2 and NajveciIzlaz 3.
            dgvStatistika.DataSource = SelectResult("SELECT ulaz.mt MT,MAX(mt.NazivMT) NazivMT,MIN(DatumUlaz) PrviUlaz,MAX(DatumUlaz) ZadnjiUlaz," & _
                                                "MIN(KolUlaz) NajmanjiUlaz,MAX(KolUlaz) NajveciUlaz,MIN(NCUlaz) NajmanjaNC,MAX(ncUlaz) NajvecaNC," & _
                                                "MIN(DatumIzlaz) PrvaProdaja,MAX(DatumIzlaz) ZadnjaProdaja,MIN(KolicinaIzlaz) NajmanjiIzlaz," & _
                                                "MAX(KolicinaIzlaz) NajveciIzlaz,MIN(MPCizlaz) NajmanjaMPC,MAX(MPCIzlaz) NajvecaMPC FROM ( " & _
                                            "SELECT pg.mt mt,pg.DatumZaklj DatumUlaz,ps.Kolicina KolUlaz,ps.NC NCUlaz,null DatumIzlaz ,null KolicinaIzlaz,null MPCIzlaz" & _
                                             " FROM dbo.PrimkeS ps LEFT JOIN dbo.PrimkeG pg ON ps.idglave=pg.ID WHERE ps.IDArtikla =" & IDArtikla & _
                                         " UNION ALL SELECT mg.Dopremno mt,mg.DatumZaklj DatumUlaz,ms.Kolicina KolUlaz,ms.NC NCUlaz,null DatumIzlaz " & _
                                            ",null KolicinaIzlaz,null MPCIzlaz" & _
                                           " FROM dbo.MedjusklS  ms LEFT JOIN dbo.MedjusklG  mg ON ms.idglave=mg.ID WHERE mg.Ulaz =1 AND" & _
                                            " ms.IDArtikla =" & IDArtikla & _
                                        " UNION ALL SELECT rg.mt MT,NULL DatumUlaz,NULL KolUlaz,NULL NCUlaz,MAX(rg.Datum) DatumIzlaz" & _
                                            " ,SUM(rs.Kolicina) KolicinaIzlaz,MAX(rs.MPC) MPCIzlaz FROM dbo.MPRStavke   rs LEFT JOIN dbo.MPRGlava   rg" & _
                                            " ON rs.id=rg.ID WHERE rs.IDArtikla =" & IDArtikla & _
                                        " GROUP BY rg.mt,rg.id,rs.IDArtikla ) Ulaz" & _
                                           " LEFT JOIN dbo.MT ON ulaz.mt=mt.mt" & _
                                           " GROUP BY ulaz.mt", Nothing, True)
            dgvStatistika.ClearSelection()
            ' Shown last so every grid is filled before the form appears.
            Me.ShowDialog()
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()

        InitializeComponent()

        BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
