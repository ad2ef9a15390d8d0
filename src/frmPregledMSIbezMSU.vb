' Lists outgoing transfer records that are concluded and not cancelled but have no incoming record
' pointing back to them through IDOrg, and shows them in a grid. Loading the form and pressing the
' show button both rerun the same query and rebind the grid, and the cancel button closes the
' form.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.GroupBySummaryValue
Imports Infragistics.Win.UltraWinGrid.SummaryValue
Imports System.Data.SqlClient
Imports System.Data
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls

Public Class frmPregledMSIbezMSU
    Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        Localizer.Active = New MsgBoxLocalizer
    End Sub
    Private Sub frmPregledPrvogMinusa_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Napuni()
    End Sub
    Private Sub Napuni()
        Dim ds As DataTable
        ' The two union branches differ only in smartcommstatus (2 or 1) and in the status text
        ' shown. Left joins keep rows whose location code has no match, leaving the name empty.
        ' Rows are sorted by sending name, then receiving name, then number.
        ds = SelectResult("select mtotpreme .NazivMT MTOtpreme,mtdopreme.NazivMT MTDopreme, mg.RbMedjuskl MSIBroj,mg.datum MSIDatum,'NEZAKLJUČENA NA MT' status  from medjusklg mg left join mt mtotpreme on mg.Otpremno =mtotpreme .mt left join mt mtdopreme on mg.Dopremno = mtdopreme .mt where mg.Ulaz =0 and mg.Storno =0 and mg.Zakljuceno =1 and mg.smartcommstatus=2 and mg.id not in (select IDOrg from MedjusklG where ulaz=1) union all select mtotpreme .NazivMT MTOtpreme,mtdopreme.NazivMT MTDopreme, mg.RbMedjuskl MSIBroj,mg.datum MSIDatum,'NIJE KREIRAN MSU' status from medjusklg mg left join mt mtotpreme on mg.Otpremno =mtotpreme .mt left join mt mtdopreme on mg.Dopremno = mtdopreme .mt where mg.Ulaz =0 and mg.Storno =0 and mg.Zakljuceno =1 and mg.smartcommstatus=1 and mg.id not in (select IDOrg from MedjusklG where ulaz=1) order by mtotpreme .NazivMT,mtdopreme.NazivMT,mg.RbMedjuskl", Nothing, True)
        ' Assigning a new table replaces the old rows, so each refresh shows current data.
        grdView.DataSource = ds
    End Sub
    Private Sub btnOdustani_Click_1(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(sender As System.Object, e As System.EventArgs) Handles btnPrikazi.Click
        Napuni()
    End Sub

End Class
