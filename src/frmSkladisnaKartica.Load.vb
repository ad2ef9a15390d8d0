' On load, the form restricts the MT combo to entries linked to the current user, restores the
' saved default MT and the current year, and hides controls according to the user and stored
' settings.
Partial Public Class frmSkladisnaKartica
    Inherits DevExpress.XtraEditors.XtraForm

  Private Sub frmSkladisnaKartica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' btnPS is shown only until a fixed cutoff date passes.
    If Date.Now > DateSerial(2017, 4, 21) Then btnPS.Visible = False

    ' User ID 99999999 matches every MTOper row, and the GROUP BY collapses duplicate MT rows that
    ' come from several operator links.
    cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", , True)
    cboMT.DisplayMember = "NazivMT"
    cboMT.ValueMember = "MT"
    cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    nudGodina.Value = Date.Now.Year

    lblNapomenaSaldo.Visible = False
    ' Stanje and MPC are hidden only when all three administrator conditions hold together.
    If gUserName = "Administrator" And gUserID = 99999999 And gAdmin = True Then
      lblStanje.Visible = False
      lblMPC.Visible = False
      nudMPC.Visible = False
      nudStanje.Visible = False
    End If

    ' Only the stored value "1" shows the NV column, and any other value hides it.
    If GetSetting("Bratenex", "OM", "FinStanjeNaSklKartici", "0") = "1" Then
      DataGridView1.Columns("NV").Visible = True
    Else
      DataGridView1.Columns("NV").Visible = False
    End If
  End Sub

  Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
    Me.Close()
  End Sub

End Class
