' Shows how many menu articles (Vrsta 4) were sold, and how many of each component article went
' out with them, per cost centre over a date range. Load fills the cost-centre combo and sets the
' period to the current month. Pressing Enter in txtEAN resolves an article into nudIDArtikla
' through PostaviArtikl, and 0 there means no article filter. btnPrikazi builds one query from
' cboMT, the two dates and nudIDArtikla, and binds the result to dgv. btnIspis then feeds dgv's
' data source to a Crystal report, so Prikazi must run first for the report to have rows.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors

Public Class frmPregledProdajeMenuArtikala

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledProdajeMenuArtikala_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DTRez As DataTable
        ' Each synthetic SELECT reads FROM MT, so it yields one row per MT row, and UNION (not
        ' UNION ALL) collapses them to one. ORDER BY MT puts -1 (all) and 0 (groups) ahead of cost
        ' centres with positive codes. If MT has no rows, both synthetic entries disappear too.
        DTRez = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT UNION SELECT 0 as MT, 'GRUPE MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)

        cboMT.DataSource = DTRez
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' GetSetting reads the saved default from the registry. A missing setting gives "0", which
        ' selects the groups entry.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        dtpDatumOd.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, 1)
        ' The upper bound is the last day of the month at 23:59:59, so the BETWEEN in btnPrikazi
        ' covers that whole day. In a 30-day month it becomes the 30th at 23:59:59; the string is
        ' converted back to a Date on assignment.
        dtpDatumDo.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month)) & " 23:59:59"

    End Sub


    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting the whole text on focus means typing replaces the old entry instead of
        ' appending to it.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab and moves focus to the next control; the other KeyDown handlers
            ' below do the same.
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus


    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub cboDobavljac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus
        cboDobavljac.Select(0, Len(cboDobavljac.Text))
    End Sub

    Private Sub cboDobavljac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDobavljac.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub


    Private Sub cboDobavljac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus
    End Sub

    Private Sub cboDobavljac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.SelectedIndexChanged
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Typed text is looked up as a barcode, while an empty field opens the PLU finder;
            ' both paths end in PostaviArtikl.
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    Dim DTT As DataTable
                    ' Single quotes are doubled so the typed code stays inside the SQL string
                    ' literal.
                    DTT = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If DTT.Rows.Count = 0 Then
                        DTT = Nothing
                        ' An unknown code resets the ID to 0, which btnPrikazi treats as all menu
                        ' articles.
                        nudIDArtikla.Value = 0
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    ' If one code matches several EAN rows, only the first one is used.
                    nudIDArtikla.Value = CDec(DTT.Rows(0)("IDArtikla"))
                    Call PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                With frmFindPLU
                    .nud0.Value = 4
                    .nud1.Value = 999
                    .nud2.Value = 999
                    .nud3.Value = 999
                    .nud4.Value = 999
                    .nud5.Value = 999
                    nudIDArtikla.Value = .FindPLU(4, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                    ' The finder returns 0 when nothing is chosen, and the existing article filter
                    ' is left as it is.
                    If nudIDArtikla.Value = 0 Then Exit Sub
                    Call PostaviArtikl(nudIDArtikla.Value)
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works from nudIDArtikla rather than ID: it shows the article's name, rejects anything whose
    ''' Vrsta is not 4, then puts the article's main barcode into txtEAN.
    ''' </summary>
    Private Sub PostaviArtikl(ID As Long)
        Try
            Dim DTT As DataTable
            DTT = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' If no article has this ID, Rows(0) throws and the Catch below reports the error.
            lblNazivArtikla.Text = DTT.Rows(0)("Naziv")

            ' A non-menu article is cleared back to ID 0 (no filter), and focus returns to txtEAN
            ' with its text selected for retyping.
            If DTT.Rows(0)("Vrsta") <> 4 Then
                Call XtraMessageBox.Show(ml_string(5096, "ODABRANI ARTIKL NIJE MENU ARTIKAL !"), ml_string(5097, "PREGLED PRODAJE MENU ARTIKALA "), MessageBoxButtons.OK, MessageBoxIcon.Information)
                lblNazivArtikla.Text = ""
                nudIDArtikla.Value = 0
                txtEAN.Select(0, 20)
                txtEAN.Focus()
                Exit Sub
            End If

            Dim FPG As Boolean = False
            Dim DTP As DataTable

            ' Prefers the row flagged GlavniEAN and otherwise takes the first row. With [A, B
            ' main], B is chosen; with [A, C], neither main, A is chosen. With no barcode rows,
            ' txtEAN keeps what was typed.
            DTP = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If DTP.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To DTP.Rows.Count - 1
                    If DTP.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = DTP.Rows(i)("EAN")
                        FPG = True
                        Exit For
                    Else
                        FPG = False
                    End If
                Next
                If FPG = False Then
                    txtEAN.Text = DTP.Rows(0)("EAN")
                End If
            End If
            DTP = Nothing
            DTT = Nothing
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        ' Ticking disables barcode entry; either way the ID is reset to 0, so the report covers
        ' all menu articles until an article is picked again.
        If chkSviArtikli.Checked = True Then
            txtEAN.Enabled = False
        Else
            txtEAN.Enabled = True
        End If

        txtEAN.Clear()
        lblNazivArtikla.Text = ""
        nudIDArtikla.Value = 0

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Dim DTT As DataTable = Nothing
        ' The cost-centre groups entry (0) shows the cost centres ticked in the picker; with none
        ' ticked, or the picker cancelled, nothing is shown.
        Dim mMT As String = cboMT.SelectedValue
        If mMT = "0" Then mMT = frmFindMT.FindMT(999, 0L)
        If mMT = "" Then Exit Sub

        Try


            ' Rows with red=1 give each menu article's own sold quantity per cost centre, and
            ' NazivArt is empty there. Rows with red=2 give each component from mprmenu. A
            ' component's quantity is the absolute sale quantity times its per-menu amount, so a
            ' menu line of 3 or of -3 with a component of 2 both add 6. The HAVING clause drops
            ' component groups whose net menu quantity is not positive. Choosing -1 makes the OR
            ' true and skips the cost-centre filter. The ORDER BY puts each menu's header row
            ' before its components, which are sorted by name.
            DTT = SelectResult(" SELECT mt,nazivmt,nazivmenu,nazivart,kolartikla FROM (" & _
                                "SELECT 1 AS red,rg.mt,MAX(mt.NazivMT ) NazivMT,rs.IDArtikla idmenu ,MAX(a.Naziv) NazivMenu,SUM(rs.Kolicina ) KolMenu ,'' NazivArt,SUM(rs.Kolicina ) KolArtikla  " & _
                    " FROM dbo.MPRStavke  rs LEFT JOIN dbo.MPRGlava rg ON rs.id=rg.id LEFT JOIN dbo.Artikli a ON rs.IDArtikla =a.id LEFT JOIN dbo.MT ON rg.mt=mt.mt" & _
                    " WHERE (RG.MT IN (" & mMT & ") OR " & cboMT.SelectedValue & " =-1) AND rg.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' AND a.Vrsta =4 AND (rs.IDArtikla = " & nudIDArtikla.Value & " OR " & nudIDArtikla.Value & " =0) " & _
                    "GROUP BY rg.mt,rs.IDArtikla  " & _
                    "UNION ALL " & _
                    "SELECT 2 AS red,rg.mt,MAX(mt.NazivMT ) NazivMT,rm.IDMenu idmenu,'' NazivMenu,null KolMenu ,MAX(a.Naziv) NazivArt,SUM(case when rs.kolicina<0 then -rs.Kolicina else rs.Kolicina end * rm.kolicina) KolArtikla  " & _
                    "FROM mprmenu rm " & _
                    "LEFT JOIN dbo.MPRGlava rg ON rm.id=rg.id " & _
                    "LEFT JOIN dbo.MPRStavke rs ON rm.id=rs.ID AND rm.BrStavke =rs.BrStavke AND rm.IDMenu =rs.IDArtikla " & _
                    "LEFT JOIN dbo.Artikli am ON rM.IDMenu  =am.id " & _
                    "LEFT JOIN dbo.Artikli a ON rm.IDArtikla =a.id " & _
                    "LEFT JOIN dbo.MT ON rg.mt=mt.mt " & _
                    "WHERE (RG.MT IN (" & mMT & ") OR " & cboMT.SelectedValue & " =-1) AND rg.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' AND (rm.IDMenu = " & nudIDArtikla.Value & " OR " & nudIDArtikla.Value & " =0) " & _
                    "GROUP BY rg.mt,rm.IDMenu ,rm.IDArtikla HAVING SUM(rs.Kolicina )>0) x " & _
                    "ORDER BY mt,idmenu,red,nazivart ", Nothing, True)

            ' dgv keeps this DataTable as its data source, and btnIspis passes the same object to
            ' the report.
            dgv.DataSource = DTT
            dgv.ClearSelection()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !") & vbNewLine & ex.Message, ml_string(3417, "PREGLED PRODAJE KOMISIONE ROBE"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click


        Try
            ' poruka_radim is called with False before the report is built and with True
            ' afterwards, on both success and failure. DoEvents lets pending window messages run
            ' first.
            Call poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try


        Try

            Dim rpt As New rptPregledProdajeMenuArtikala

            ' The report prints whatever dgv currently shows, not a fresh query, so changing the
            ' filters without pressing Prikazi prints stale rows.
            rpt.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            ' Parameters starting with m are captions translated through ml_string, with a
            ' fallback default text. The company details come from module-level values.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mNazivMT", ml_string(142, "Naziv MT"))
            rpt.SetParameterValue("mNazivMenuArtikla", ml_string(6375, "Naziv menu artikla"))
            rpt.SetParameterValue("mNazivProdajnogArtikla", ml_string(3247, "Naziv prodajnog artikla"))
            rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6376, "PREGLED PRODAJE MENU ARTIKALA"))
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
            ' The combo text is printed, so the groups entry prints its own caption rather than
            ' the list of cost centres ticked in the picker.
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' The footer carries the application's major.minor.build version, the machine name,
            ' the user name and the print time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            Call poruka_radim(True, "", "")
        Catch ex As Exception
            Call poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try


    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this swaps the localizer for all
        ' DevExpress editors, not just this form's.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
