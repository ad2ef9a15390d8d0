''' <summary>
''' Prints the shelf declarations of the articles of one retail calculation (KalkulacijeG/S, chosen
''' by location, number and year): the twin of frmDeklaracijeZapisnik, which does the same from a
''' price-change record. The ticked articles go into the dtZap table (Naziv, MPC, EAN, Napomena,
''' JMJ), the layout is chosen in frmVrstaDeklaracije and printed on rptDeklaracije or its variants.
''' </summary>
Public Class frmDeklaracijeKalk

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub frmDeklaracijeKalk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        nudGodina.Value = Year(Date.Now)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        Dim dt As DataTable = StavkeKalkulacije(CLng(cboMT.SelectedValue), nudGodina.Value, nudBroj.Value)
        If dt.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        dgvDeklaracije.DataSource = dt
        For Each c As DataGridViewColumn In dgvDeklaracije.Columns
            c.ReadOnly = (c.Name <> "Odabir")
        Next
        If dgvDeklaracije.Columns.Contains("IDArtikla") Then dgvDeklaracije.Columns("IDArtikla").Visible = False
    End Sub

    ''' <summary>
    ''' The lines of the calculation with the article's name, main EAN and unit, each with an
    ''' Odabir column for ticking.
    ''' </summary>
    Friend Shared Function StavkeKalkulacije(ByVal mMT As Long, ByVal mGodina As Integer, ByVal mBroj As Long) As DataTable
        Dim cmd As New SqlClient.SqlCommand("SELECT KalkulacijeS.IDArtikla, isnull(EAN.EAN,'') as EAN, Artikli.Naziv, KalkulacijeS.MPC, isnull(JMJ.NazivJMJ,'') as JMJ " & _
                                            " FROM KalkulacijeG INNER JOIN KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID INNER JOIN Artikli ON KalkulacijeS.IDArtikla = Artikli.ID " & _
                                            " LEFT JOIN JMJ ON Artikli.JMJ = JMJ.IDJMJ LEFT JOIN EAN on EAN.IDArtikla=Artikli.ID and EAN.GlavniEAN=1 " & _
                                            " WHERE KalkulacijeG.MT=@MT AND KalkulacijeG.Godina=@Godina AND KalkulacijeG.Broj=@Broj AND KalkulacijeG.Storno=0 ORDER BY KalkulacijeS.RB", myConnection)
        cmd.Parameters.AddWithValue("@MT", mMT)
        cmd.Parameters.AddWithValue("@Godina", mGodina)
        cmd.Parameters.AddWithValue("@Broj", mBroj)
        Dim dt As New DataTable
        dt.Columns.Add("Odabir", GetType(Boolean))
        dt.Load(cmd.ExecuteReader())
        For Each r As DataRow In dt.Rows
            r("Odabir") = False
        Next
        Return dt
    End Function

    Private Sub dgvDeklaracije_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDeklaracije.CurrentCellDirtyStateChanged
        If dgvDeklaracije.IsCurrentCellDirty Then dgvDeklaracije.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        Dim dt As DataTable = TryCast(dgvDeklaracije.DataSource, DataTable)
        chkOznaciSve.Text = IIf(chkOznaciSve.Checked, ml_string(3695, "Odznači sve artikle"), ml_string(526, "Označi sve artikle"))
        If dt Is Nothing Then Exit Sub
        For Each r As DataRow In dt.Rows
            r("Odabir") = chkOznaciSve.Checked
        Next
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        If Not DozvolaOK(186, gUserID, True) Then Exit Sub
        Dim dt As DataTable = TryCast(dgvDeklaracije.DataSource, DataTable)
        If dt Is Nothing OrElse dt.Select("Odabir = true").Length = 0 Then
            XtraMessageBox.Show(ml_string(5113, "NEMA PODATAKA ZA ISPIS"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Ispis(Deklaracije(dt, ml_string(3696, "Kalk. ") & nudBroj.Value & " / " & nudGodina.Value))
    End Sub

    ''' <summary>
    ''' The dtZap table of the ticked lines; a line with a BrojKomada column is repeated that many
    ''' times (frmDeklaracijeKalk2), and mNapomena stands where the line has no Napomena of its own.
    ''' </summary>
    Friend Shared Function Deklaracije(ByVal dt As DataTable, ByVal mNapomena As String) As DataTable
        Dim bindReport As New DataTable("dtZap")
        bindReport.Columns.Add("Naziv", GetType(String))
        bindReport.Columns.Add("MPC", GetType(Decimal))
        bindReport.Columns.Add("EAN", GetType(String))
        bindReport.Columns.Add("Napomena", GetType(String))
        bindReport.Columns.Add("JMJ", GetType(String))
        For Each r As DataRow In dt.Select("Odabir = true")
            Dim komada As Integer = 1
            If dt.Columns.Contains("BrojKomada") Then komada = If(IsDBNull(r("BrojKomada")), 0, CInt(r("BrojKomada")))
            For k As Integer = 1 To komada
                bindReport.Rows.Add(r(If(dt.Columns.Contains("Naziv"), "Naziv", "NazivArtikla")), r("MPC"), r("EAN"), _
                                    If(dt.Columns.Contains("Napomena"), NullToString(r("Napomena")), mNapomena), LCase(NullToString(r("JMJ"))))
            Next
        Next
        Return bindReport
    End Function

    ''' <summary>
    ''' Prints the declarations in the layout chosen in frmVrstaDeklaracije, as the twin does.
    ''' </summary>
    Friend Shared Sub Ispis(ByVal bindReport As DataTable)
        Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportClass = Nothing
        Select Case frmVrstaDeklaracije.VrstaDeklaracije(False)
            Case 1
                rpt = New rptDeklaracije
            Case 2
                rpt = New rptDeklaracije1
            Case 3
                rpt = New rptDeklaracije3
            Case 4
                rpt = New rptDeklaracije5
        End Select
        If rpt Is Nothing Then Exit Sub
        rpt.SetDataSource(bindReport)
        frmCR.CrystalReportViewer1.ReportSource = rpt
        If TypeOf rpt Is rptDeklaracije3 Or TypeOf rpt Is rptDeklaracije5 Then rpt.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
        frmCR.WindowState = System.Windows.Forms.FormWindowState.Maximized
        frmCR.Show()
    End Sub

End Class
