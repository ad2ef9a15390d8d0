Imports System.Data.SqlClient

''' <summary>
''' Maintenance form, twin of frmAzurirajMPRPorezi: deletes and rebuilds the normative consumption
''' of the sold items (MPRNorm) for one location (cboMT), one register or all of them (cboKasa -1)
''' and a date range, from the current normatives as frmAzuriranjeNormativa.AzurirajProdaju does for
''' single items: the location's own normative (NormG.MT) or else the default one (NormG.MT -1);
''' a menu item (Vrsta 4) takes its components from MprMenu. NC is left 0 for the NC update to fill.
''' A locked period is refused.
''' </summary>
Public Class frmAzurirajMPRNorm

    Private Sub frmAzurirajMPRNorm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        cboKasa.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik UNION SELECT -1 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik order by BrBrivovik", , True)
        cboKasa.DisplayMember = "NazivBrivovik"
        cboKasa.ValueMember = "BrBrivovik"
        dtpDatumOd.Value = DateSerial(Date.Now.Year, 1, 1)
        dtpDatumDo.Value = Date.Now.Date
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnAzuriraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzuriraj.Click
        If Not IsNumeric(cboMT.SelectedValue) Or Not IsNumeric(cboKasa.SelectedValue) Then Exit Sub
        If dtpDatumOd.Value.Date > dtpDatumDo.Value.Date Then
            XtraMessageBox.Show("Datum od ne može biti veći od datuma do.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If PostojiLock(dtpDatumOd.Value, CLng(cboMT.SelectedValue)) Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        poruka_radim(False, "", "")
        Try
            Dim n As Integer = AzurirajMPRNorm(CLng(cboMT.SelectedValue), CInt(cboKasa.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value)
            poruka_radim(True, "", "")
            LOG(cboMT.SelectedValue, IIf(cboKasa.SelectedValue = -1, 0, cboKasa.SelectedValue), "AŽURIRANJE MPRNorm " & Format(dtpDatumOd.Value, "dd.MM.yyyy") & " - " & Format(dtpDatumDo.Value, "dd.MM.yyyy"))
            lblInfo.Text = n.ToString
            XtraMessageBox.Show("MPRNorm AŽURIRAN (" & n & ")", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds MPRNorm for the range in one transaction and returns the number of rows written.
    ''' </summary>
    Friend Shared Function AzurirajMPRNorm(ByVal mMT As Long, ByVal mKasa As Integer, ByVal mDatumOd As Date, ByVal mDatumDo As Date) As Integer
        Dim uvjet As String = " rg.MT=@MT and rg.Datum between @Od and @Do " & IIf(mKasa = -1, "", " and rg.Kasa=@Kasa ")
        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        cmd.Parameters.AddWithValue("@MT", mMT)
        cmd.Parameters.AddWithValue("@Kasa", mKasa)
        cmd.Parameters.AddWithValue("@Od", mDatumOd.Date)
        cmd.Parameters.AddWithValue("@Do", mDatumDo.Date.AddDays(1).AddSeconds(-1))
        Dim normativ As String = " left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1) nmt on n.IDArtikla=nmt.idartikla and nmt.mt=rg.mt " & _
                                 " left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) ndf on n.IDArtikla=ndf.idartikla and not exists (select * from NormG where MT=rg.mt and idartikla=n.idartikla) "
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            cmd.CommandText = "Delete from MPRNorm where ID in (Select rg.ID from MPRGlava rg where " & uvjet & ")"
            cmd.ExecuteNonQuery()
            ' Ordinary items: one row per ingredient of the item's normative.
            cmd.CommandText = "Insert into MPRNorm ( ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ, NC ) " & _
                              " select n.ID, n.BrStavke, n.Kolicina, n.IDArtikla, ISNULL(ISNULL(nmt.idsastojka,ndf.idsastojka),0), ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0), 0 " & _
                              " from MPRStavke n inner join MPRGlava rg on n.ID=rg.ID inner join Artikli a on a.ID = n.IDArtikla " & normativ & _
                              " where " & uvjet & " and a.Vrsta<>4 and ISNULL(nmt.idsastojka,ndf.idsastojka) is not null"
            Dim ukupno As Integer = cmd.ExecuteNonQuery()
            ' Menu items: the components sold in the menu (MprMenu), each with its own normative;
            ' MprMenu's quantity already is the item's quantity times the component's.
            cmd.CommandText = "Insert into MPRNorm ( ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ, NC ) " & _
                              " select s.ID, s.BrStavke, n.Kolicina, s.IDArtikla, ISNULL(ISNULL(nmt.idsastojka,ndf.idsastojka),0), ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0), 0 " & _
                              " from MprMenu n inner join MPRStavke s on s.ID = n.ID and s.BrStavke = n.BrStavke inner join MPRGlava rg on n.ID=rg.ID inner join Artikli a on a.ID = s.IDArtikla " & normativ & _
                              " where " & uvjet & " and a.Vrsta=4 and ISNULL(nmt.idsastojka,ndf.idsastojka) is not null"
            ukupno += cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
            Return ukupno
        Catch ex As Exception
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Function

End Class
