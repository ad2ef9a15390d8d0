''' <summary>
''' A form that lets the user choose a cost centre and an article, shows min/max statistics of stock
''' receipts, incoming transfers and retail sales in a grid, and prints that grid as a Crystal
''' report. Load fills cboMT with the active cost centres plus two extra rows, -1 and 0. An article
''' is chosen either by typing an EAN or, with the EAN box empty, through frmFindPLU; both routes
''' set nudIDArtikla and then call PostaviArtikl to show the name and EAN. btnPrikazi builds one
''' query from nudIDArtikla and cboMT.SelectedValue and binds the result to dgvStatistika. btnIspis
''' hands that same DataSource to the report, so printing shows whatever was last loaded into the
''' grid.
''' </summary>
Public Class frmArtikliStatistika

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this swaps the message localizer for
        ' every DevExpress editor in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmArtikalUGOStatistika_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable

        ' The two constant SELECTs produce one identical row per MT row, and UNION (not UNION ALL)
        ' collapses them to one each. If MT has no rows at all, they vanish too. Sorting by MT
        ' puts -1 first, then 0, then the real cost centres. In btnPrikazi, -1 disables the
        ' cost-centre filter, while 0 gets no special case and filters on mt=0.
        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT UNION SELECT 0 as MT, 'GRUPE MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost centre is read from the registry settings. Val turns a missing or
        ' non-numeric value into 0, the 'GRUPE MJESTA TROŠKA' row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting the whole text on focus means typing replaces the old value instead of
        ' appending to it.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter acts like Tab, moving focus to the next control.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

#Region " Odabir MT "
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub
#End Region

#Region " Traženje artikla"
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    ''' <summary>
    ''' Enter with text looks the EAN up directly. Enter with an empty box opens the PLU search
    ''' dialog instead. The article label is cleared first, so it stays empty if the lookup fails.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    ' Single quotes are doubled so the typed code stays inside the SQL string
                    ' literal.
                    Dim ds As DataTable = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                    If ds.Rows.Count = 0 Then
                        ds = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                    Else
                        ' If several EAN rows share this code, only the first row's article is
                        ' used.
                        nudIDArtikla.Value = ds.Rows(0)("IDArtikla")
                        PostaviArtikl(nudIDArtikla.Value)
                    End If
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' All six search fields and the FindPLU arguments are set to the same 999 value
                ' before the search opens.
                frmFindPLU.nud0.Value = 999
                frmFindPLU.nud1.Value = 999
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999
                nudIDArtikla.Value = frmFindPLU.FindPLU(999, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                ' A result of 0 means no article was picked, so the form is left without an
                ' article.
                If nudIDArtikla.Value = 0 Then Exit Sub
                PostaviArtikl(nudIDArtikla.Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The query reads nudIDArtikla.Value rather than the ID argument, so callers must set
    ''' nudIDArtikla before calling. If the article row is missing, Rows(0) throws and the catch
    ''' shows the error.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)
        Try
            Dim ds As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = ds.Rows(0)("Naziv")
            Dim pronadjen As Boolean = False
            Dim ds2 As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If ds2.Rows.Count > 0 Then
                ' The first EAN flagged GlavniEAN wins; for example, rows (A, not main) and (B,
                ' main) give B. Without any main EAN, the first row is used. If the article has no
                ' EANs at all, txtEAN keeps its current text.
                For i As Integer = 0 To ds2.Rows.Count - 1
                    If ds2.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = ds2.Rows(i)("EAN")
                        pronadjen = True
                        Exit For
                    Else
                        pronadjen = False
                    End If
                Next
                If pronadjen = False Then txtEAN.Text = ds2.Rows(0)("EAN")
            End If
            ds2 = Nothing
            ds = Nothing
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub
    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Both checking and unchecking reset the article to 0. In the statistics query, 0 means every
    ''' article, so after unchecking the user must pick an article again.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        If chkSviArtikli.Checked = True Then
            txtEAN.Enabled = False
        Else
            txtEAN.Enabled = True
        End If
        txtEAN.Clear()
        lblNazivArtikla.Text = ""
        nudIDArtikla.Value = 0
    End Sub
#End Region

#Region " Prikaz statistike "
    ''' <summary>
    ''' The result replaces the grid's DataSource only when the query succeeds; on an error, the
    ''' grid keeps its previous rows.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim ds As DataTable = Nothing
        Try
            ' The inner Ulaz table unions three sources. Receipts give entry date, quantity and
            ' NC. Transfers with Ulaz=1 count toward their Dopremno cost centre. Sales are summed
            ' per sales header and article, keeping that header's latest date and highest MPC.
            ' Entry columns are NULL on sale rows and vice versa, so the outer MIN/MAX ignore
            ' them. Filters use the form "col=X OR X=0": with article 15 and MT -1 they become
            ' IDArtikla=15 and a true MT test, giving one row per cost centre for article 15. With
            ' article 0, rows are grouped per cost centre and article.
            dgvStatistika.DataSource = SelectResult("SELECT ulaz.mt MT," _
                                                    & "MAX(mt.NazivMT) NazivMT," _
                                                    & "MAX(a.naziv) NazivArt," _
                                                    & "MIN(DatumUlaz) PrviUlaz," _
                                                    & "MAX(DatumUlaz) ZadnjiUlaz," _
                                                    & "MIN(KolUlaz) NajmanjiUlaz," _
                                                    & "MAX(KolUlaz) NajveciUlaz," _
                                                    & "MIN(NCUlaz) NajmanjaNC," _
                                                    & "MAX(ncUlaz) NajvecaNC," _
                                                    & "MIN(DatumIzlaz) PrvaProdaja," _
                                                    & "MAX(DatumIzlaz) ZadnjaProdaja," _
                                                    & "MIN(KolicinaIzlaz) NajmanjiIzlaz," _
                                                    & "MAX(KolicinaIzlaz) NajveciIzlaz," _
                                                    & "MIN(MPCizlaz) NajmanjaMPC," _
                                                    & "MAX(MPCIzlaz) NajvecaMPC FROM ( SELECT " _
                                                    & "pg.mt mt," _
                                                    & "ps.idartikla," _
                                                    & "pg.DatumZaklj DatumUlaz," _
                                                    & "ps.Kolicina KolUlaz," _
                                                    & "ps.NC NCUlaz," _
                                                    & "null DatumIzlaz ," _
                                                    & "null KolicinaIzlaz," _
                                                    & "null MPCIzlaz " _
                                                    & "FROM dbo.PrimkeS ps " _
                                                    & "LEFT JOIN dbo.PrimkeG pg ON ps.idglave=pg.ID " _
                                                    & "WHERE (ps.IDArtikla =" & nudIDArtikla.Value & " OR " & nudIDArtikla.Value & "=0) and (pg.mt=" & cboMT.SelectedValue & " OR " & cboMT.SelectedValue & "=-1) " _
                                                    & "UNION ALL " _
                                                    & "SELECT mg.Dopremno mt,ms.idartikla,mg.DatumZaklj DatumUlaz,ms.Kolicina KolUlaz,ms.NC NCUlaz,null DatumIzlaz ,null KolicinaIzlaz,null MPCIzlaz " _
                                                    & "FROM dbo.MedjusklS  ms " _
                                                    & "LEFT JOIN dbo.MedjusklG  mg ON ms.idglave=mg.ID " _
                                                    & "WHERE mg.Ulaz =1 AND (ms.IDArtikla =" & nudIDArtikla.Value & " OR " & nudIDArtikla.Value & "=0) and (mg.dopremno=" & cboMT.SelectedValue & " OR " & cboMT.SelectedValue & "=-1) " _
                                                    & "UNION ALL " _
                                                    & "SELECT rg.mt MT," _
                                                    & "rs.idartikla,NULL DatumUlaz," _
                                                    & "NULL KolUlaz," _
                                                    & "NULL NCUlaz," _
                                                    & "MAX(rg.Datum) DatumIzlaz ," _
                                                    & "SUM(rs.Kolicina) KolicinaIzlaz," _
                                                    & "MAX(rs.MPC) MPCIzlaz " _
                                                    & "FROM dbo.MPRStavke   rs " _
                                                    & "LEFT JOIN dbo.MPRGlava   rg ON rs.id=rg.ID " _
                                                    & "WHERE (rs.IDArtikla =" & nudIDArtikla.Value & " OR " & nudIDArtikla.Value & "=0) and (rg.mt=" & cboMT.SelectedValue & " OR " & cboMT.SelectedValue & "=-1) " _
                                                    & "GROUP BY rg.mt,rg.id,rs.IDArtikla ) Ulaz " _
                                                    & "LEFT JOIN dbo.MT ON ulaz.mt=mt.mt " _
                                                    & "LEFT JOIN dbo.Artikli a ON ulaz.IDArtikla =a.id " _
                                                    & If(nudIDArtikla.Value <> 0, "GROUP BY ulaz.mt", "GROUP BY ulaz.mt,ulaz.idartikla") _
                                                    & " ORDER BY MAX(NazivMT),max(a.vrsta),max(a.Naziv)", Nothing, True)
            ' Clearing the selection leaves no grid row highlighted after binding.
            dgvStatistika.ClearSelection()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !") & vbCrLf & ex.Message, ml_string(3417, "PREGLED PRODAJE KOMISIONE ROBE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub
#End Region

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' The busy-message call is called with False here and with True on both the success
            ' and error paths below, so the two calls stay paired. A failure of this first call is
            ' ignored so that printing still proceeds.
            poruka_radim(False, "", "")
        Catch ex As Exception
        End Try
        Try
            Dim rpt As New rptPregledProdajeMenuArtikala
            ' The report prints the grid's current DataSource, that is, the last result of
            ' btnPrikazi.
            rpt.SetDataSource(dgvStatistika.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            ' Caption parameters come from ml_string, using the given text as fallback, so the
            ' report follows the application's language.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mNazivMT", ml_string(142, "Naziv MT"))
            rpt.SetParameterValue("mNazivMenuArtikla", ml_string(6375, "Naziv menu artikla"))
            rpt.SetParameterValue("mNazivProdajnogArtikla", ml_string(3247, "Naziv prodajnog artikla"))
            rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6376, "PREGLED PRODAJE MENU ARTIKALA"))
            ' The company header parameters come from the module-level company values.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            rpt.SetParameterValue("OIB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            ' The MT parameter uses the displayed combo text, so -1 prints as 'SVA MJESTA TROŠKA'.
            rpt.SetParameterValue("MT", cboMT.Text)
            ' The footer records the application version, computer, user and print time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The busy message is closed before the error is shown, so the error message does not
            ' appear behind it.
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub
End Class
