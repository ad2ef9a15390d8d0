' Prepares a form for choosing an MT entry, a year and a date range. The constructor applies
' styling and a message localizer, and Load fills the MT combo and sets default values. The combo
' list is the MT table plus a row with MT -1. Pressing Enter in the year, combo or date controls
' acts like Tab, so focus moves forward in tab order.
Partial Public Class frmRegeneriranjeKP
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is global to DevExpress, so this affects editors application-wide, not
        ' just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmRegeneriranjeKP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' UNION removes duplicates and ORDER BY MT sorts ascending, so the -1 row appears once,
        ' ahead of any non-negative MT.
        Dim tblMT As DataTable = SelectResult("SELECT MT,NazivMT from MT UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = tblMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Val turns a missing or non-numeric DefMT setting into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' Year and both dates default to today.
        nudGodina.Value = Date.Now.Year
        dtpOd.Value = Date.Now
        dtpDo.Value = Date.Now
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Focus()
    End Sub
    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
    End Sub
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub
    Private Sub dtpOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

End Class
