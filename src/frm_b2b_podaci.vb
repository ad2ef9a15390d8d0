Imports DevExpress.XtraEditors

''' <summary>
''' The B2B documents the suppliers sent to this company (its OIB), read from the B2B service
''' (srv_b2b): new, taken over or rejected ones. A double click (or Detalji) opens the lines in
''' frm_b2b_det; Odbaci marks a new document rejected at the service. When the service can't be
''' reached the list stays empty and the user is told so.
''' </summary>
Public Class frm_b2b_podaci

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>False until Load has filled the list, so setting the filter there reads nothing twice.</summary>
    Private mUcitano As Boolean = False

    Private Sub frm_b2b_podaci_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rbNovi.Checked = True
        Prikazi()
        mUcitano = True
    End Sub

    ''' <summary>0 new, 1 taken over, -1 rejected, as the service keeps Preuzeto.</summary>
    Private ReadOnly Property Preuzeto As Integer
        Get
            Return If(rbPreuzeti.Checked, 1, If(rbOdbijeni.Checked, -1, 0))
        End Get
    End Property

    ''' <summary>
    ''' The document headers of the service for this OIB and state, one row each, with the local
    ''' name of the target cost centre. Throws when the service can't be reached.
    ''' </summary>
    Public Shared Function Dokumenti(ByVal oib As String, ByVal stanje As Integer) As DataTable
        Dim klijent As New srv_b2b.IproxyClient()
        Dim glave As srv_b2b.Glava() = klijent.dohvatiGlave(New srv_b2b.UlazGlava With {.VrstaDok = "", .oib = oib, .preuzeto = stanje})
        Dim dt As New DataTable
        For Each c As String In New String() {"DokumentiGlaId", "Vrstadok", "BrojDok", "OriginalniBroj", "OIB", "Partneriid", "TargetMT", "NazivMT", "Skladiste", "Preuzeto"}
            dt.Columns.Add(c)
        Next
        dt.Columns.Add("DatumDok", GetType(Date))
        dt.Columns("DokumentiGlaId").DataType = GetType(Integer)
        dt.Columns("Partneriid").DataType = GetType(Long)
        dt.Columns("TargetMT").DataType = GetType(Long)
        dt.Columns("Preuzeto").DataType = GetType(Integer)
        If glave Is Nothing Then Return dt
        Dim dtMT As DataTable = SelectResult("Select MT, NazivMT from MT", Nothing, True)
        For Each g As srv_b2b.Glava In glave
            Dim nazivMT As String = ""
            For Each m As DataRow In dtMT.Select("MT=" & g.TargetMT)
                nazivMT = m("NazivMT").ToString
            Next
            dt.Rows.Add(g.DokumentiGlaId, g.Vrstadok, g.BrojDok, g.OriginalniBroj, g.OIB, g.Partneriid, g.TargetMT, nazivMT, g.Skladiste, g.Preuzeto, g.DatumDok)
        Next
        Return dt
    End Function

    Private Sub Prikazi()
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
            Dim dt As DataTable = Dokumenti(mOIBKorisnika, Preuzeto)
            dgv.DataSource = dt
            poruka_radim(True, "", "")
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            poruka_radim(True, "", "")
            dgv.DataSource = Nothing
            XtraMessageBox.Show("B2B SERVIS NIJE DOSTUPAN" & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Prikazi()
    End Sub

    Private Sub btnDetalji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetalji.Click
        If dgv.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataGridViewRow = dgv.CurrentRow
        Using frmDet As New frm_b2b_det(CInt(r.Cells("DokumentiGlaId").Value), CStr(r.Cells("OIB").Value))
            frmDet.mMT = CStr(r.Cells("NazivMT").Value)
            frmDet.mMTID = CLng(r.Cells("TargetMT").Value)
            frmDet.mDokBr = CStr(r.Cells("BrojDok").Value)
            frmDet.mPartner = CStr(r.Cells("OIB").Value)
            frmDet.mDokDatum = CDate(r.Cells("DatumDok").Value)
            frmDet.mIDpartnerMap = CLng(r.Cells("Partneriid").Value)
            frmDet.ShowDialog()
        End Using
        Prikazi()
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If e.RowIndex >= 0 Then btnDetalji.PerformClick()
    End Sub

    Private Sub btnOdbaci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdbaci.Click
        If dgv.CurrentRow Is Nothing Then Exit Sub
        If XtraMessageBox.Show(ml_string(5493, "Želite li odbaciti poslani dokument"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Try
            Dim klijent As New srv_b2b.IproxyClient()
            klijent.updateGlave(New srv_b2b.UlazUpdate With {.glavaId = CInt(dgv.CurrentRow.Cells("DokumentiGlaId").Value), .oib = mOIBKorisnika, .preuzeto = -1})
            Prikazi()
        Catch ex As Exception
            XtraMessageBox.Show("B2B SERVIS NIJE DOSTUPAN" & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Filter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNovi.CheckedChanged, rbPreuzeti.CheckedChanged, rbOdbijeni.CheckedChanged
        If mUcitano AndAlso CType(sender, RadioButton).Checked Then Prikazi()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
