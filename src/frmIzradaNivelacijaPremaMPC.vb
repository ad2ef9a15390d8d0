''' <summary>
''' Central update of the price-change records: brings the retail prices of one location to those
''' of the location whose prices lead (cboMTIzvor). Učitaj lists every active trade article whose
''' last retail price at the location differs from the leading one, with its stock; Izradi writes
''' one price-change record (ZapisnikG/ZapisnikS through frmZapisnik.SpremiStavku, not marked as
''' manual) with StaraMPC the location's price and NovaMPC the leading one, and closes it with
''' ZakljuciZapisnik. Tuning_IzradaNivelacija adds the indexes these queries use.
''' </summary>
Public Class frmIzradaNivelacijaPremaMPC

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmIzradaNivelacijaPremaMPC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        cboMTIzvor.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMTIzvor.DisplayMember = "NazivMT"
        cboMTIzvor.ValueMember = "MT"
        dtpDatum.Value = Date.Now
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        If Not DozvolaOK(445, gUserID, True) Then Exit Sub
        If Not IsNumeric(cboMT.SelectedValue) Or Not IsNumeric(cboMTIzvor.SelectedValue) Then Exit Sub
        If cboMT.SelectedValue = cboMTIzvor.SelectedValue Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Mjesta troška ne mogu biti ista.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        poruka_radim(False, "", "")
        Try
            dgvNivelacija.DataSource = Razlike(CLng(cboMT.SelectedValue), CLng(cboMTIzvor.SelectedValue), dtpDatum.Value)
        Finally
            poruka_radim(True, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The active trade articles (Vrsta 9, 93, 96) whose last retail price at mMT differs from that
    ''' at mMTIzvor. Articles without a price at the leading location are left alone.
    ''' </summary>
    Friend Shared Function Razlike(ByVal mMT As Long, ByVal mMTIzvor As Long, ByVal mDatum As Date) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("IDArtikla", GetType(Long))
        dt.Columns.Add("EAN", GetType(String))
        dt.Columns.Add("Naziv", GetType(String))
        dt.Columns.Add("Zaliha", GetType(Decimal))
        dt.Columns.Add("NC", GetType(Decimal))
        dt.Columns.Add("StaraMPC", GetType(Decimal))
        dt.Columns.Add("NovaMPC", GetType(Decimal))
        Dim art As DataTable = SelectResult("Select Artikli.ID, Artikli.Naziv, isnull((Select top 1 EAN from EAN where EAN.IDArtikla = Artikli.ID order by GlavniEAN desc),'') as EAN from Artikli " & _
                                            " where Artikli.Aktivan=1 and (Artikli.Vrsta=9 or Artikli.Vrsta=93 or Artikli.Vrsta=96) order by Artikli.Naziv", Nothing, True)
        For Each r As DataRow In art.Rows
            Dim nova As Decimal = frmZapisnik.ZadnjaCijena(mMTIzvor, mDatum, r("ID"))(1)
            If nova = 0 Then Continue For
            Dim stara As Decimal() = frmZapisnik.ZadnjaCijena(mMT, mDatum, r("ID"))
            If stara(1) = nova Then Continue For
            dt.Rows.Add(r("ID"), r("EAN"), r("Naziv"), ZalihaArtikla(mMT, Format(mDatum, "yyyy-MM-dd 23:59:59"), r("ID")), stara(0), stara(1), nova)
        Next
        Return dt
    End Function

    Private Sub btnIzradi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIzradi.Click
        If Not DozvolaOK(445, gUserID, True) Then Exit Sub
        Dim dt As DataTable = TryCast(dgvNivelacija.DataSource, DataTable)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4103, "Dokument koji ne sadrži stavke nije moguće zaključiti."), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        poruka_radim(False, "", "")
        Try
            Dim broj As Long = 0
            Dim id As Long = IzradiZapisnik(CLng(cboMT.SelectedValue), dtpDatum.Value, ZBO_Z(cboMT.SelectedValue), dt, broj)
            Dim ok As Boolean = ZakljuciZapisnik(id, CLng(cboMT.SelectedValue), dtpDatum.Value, broj)
            poruka_radim(True, "", "")
            LOG(cboMT.SelectedValue, 0, "IZRADA NIVELACIJE PREMA MPC - ZAPISNIK " & broj & "/" & Year(dtpDatum.Value))
            If ok Then
                Poruka(ml_string(6829, "ZAPISNIK O PROMJENI CIJENA") & " " & broj & "/" & Year(dtpDatum.Value))
                dgvNivelacija.DataSource = Nothing
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the listed differences as one open price-change record and returns its ID (mBroj its
    ''' number).
    ''' </summary>
    Friend Shared Function IzradiZapisnik(ByVal mMT As Long, ByVal mDatum As Date, ByVal mZ As Integer, ByVal dt As DataTable, ByRef mBroj As Long) As Long
        Dim id As Long = 0
        Dim rb As Integer = 0
        For Each r As DataRow In dt.Rows
            rb += 1
            id = frmZapisnik.SpremiStavku(id, mMT, Year(mDatum), mBroj, mDatum, mZ, rb, r("IDArtikla"), r("EAN"), r("Zaliha"), r("NC"), r("StaraMPC"), r("NovaMPC"), False)
        Next
        Return id
    End Function

End Class
