Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' The info messages between cost centres (IPoruke): those received by or sent from this
''' location's DefMT, optionally only the unread ones (SmartCommStatus other than 3). A message is
''' opened, and a new one written, in frmInfoPoruke_NovaPoruka, which calls Prikazi to refresh this
''' list after it saves or closes.
''' </summary>
Public Class frmInfoPoruke

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>False until Load has filled the list, so setting the filters there reads nothing twice.</summary>
    Private mUcitano As Boolean = False

    Private Sub frmInfoPoruke_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rbPrimljene.Checked = True
        Prikazi()
        mUcitano = True
    End Sub

    ''' <summary>
    ''' The messages MT received (Primljene) or sent, newest first; SamoNeprocitane keeps those
    ''' not yet read.
    ''' </summary>
    Public Shared Function Poruke(ByVal MT As Long, ByVal Primljene As Boolean, ByVal SamoNeprocitane As Boolean) As DataTable
        Dim cmd As New SqlCommand("Select ID, DatumKreiranja, MTSaljeNaziv, MTPrimaNaziv, PredmetPoruke, Kreirao, " & _
            "case when SmartCommStatus=3 then 1 else 0 end as Procitano, Procitao from IPoruke " & _
            "where " & If(Primljene, "MTPrima", "MTSalje") & "=@MT and (SmartCommStatus<>3 or @Sve=1) order by DatumKreiranja desc", myConnection)
        cmd.Parameters.Add("@MT", SqlDbType.Int).Value = MT
        cmd.Parameters.Add("@Sve", SqlDbType.Int).Value = If(SamoNeprocitane, 0, 1)
        Dim dt As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        Return dt
    End Function

    ''' <summary>Reloads the list with the choices on the screen.</summary>
    Public Sub Prikazi()
        Try
            dgv.DataSource = Poruke(CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0"))), rbPrimljene.Checked, chkNeprocitane.Checked)
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, ml_string(4013, "IPoruke"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Filter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPrimljene.CheckedChanged, rbPoslane.CheckedChanged, chkNeprocitane.CheckedChanged
        If mUcitano Then Prikazi()
    End Sub

    Private Sub OtvoriPoruku(ByVal ID As Long)
        Dim frm As New frmInfoPoruke_NovaPoruka
        frm.nudID.Value = ID
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    Private Sub btnNovaPoruka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovaPoruka.Click
        OtvoriPoruku(0)
    End Sub

    Private Sub btnOtvori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtvori.Click
        If dgv.CurrentRow IsNot Nothing Then OtvoriPoruku(CLng(dgv.CurrentRow.Cells("ID").Value))
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If e.RowIndex >= 0 Then OtvoriPoruku(CLng(dgv.Rows(e.RowIndex).Cells("ID").Value))
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
