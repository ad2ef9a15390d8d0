''' <summary>
''' Edits one account group row in grupe_konta, and the form's Tag picks the column pair: "0" writes
''' konto_mp/konto_vp with vrsta 0, and any other value writes konto_trosak/konto_zaliha with vrsta
''' 1. Saving checks that both account boxes are numeric and asks for confirmation. It then runs one
''' parameterized statement in a transaction on the shared myConnection and closes the form after
''' commit. A nonzero nud_id updates the row, while zero takes the delete-and-insert path.
''' </summary>
Public Class frm_grupe_konta

  Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_odustani.Click
    Close()
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' Proposes the highest existing id plus one: on an empty table isnull turns the NULL max into
    ' 0, giving 1, and with max 7 it gives 8.
    Dim dta As DataTable = SelectResult("select isnull(max(id),0)+1 br from grupe_konta", Nothing, True)
    nud_id.Value = CDec(dta.Rows(0).Item("br"))
    txt_naziv_konta.Focus()
  End Sub

  Private Sub nud_id_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_id.ValueChanged

  End Sub
  Private Sub txt_konto_mp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_konto_mp_trosak.LostFocus
  End Sub
  Private Sub txt_konto_vp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_konto_vp_zaliha.LostFocus
  End Sub

  Private Sub btn_spremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_spremi.Click

    ' Either account box failing IsNumeric stops the save before any database work.
    If Not IsNumeric(txt_konto_vp_zaliha.Text) Or Not IsNumeric(txt_konto_mp_trosak.Text) Then
      moj_msgbox("Konto mora biti numerička vrijednost !", "Greška", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
      Exit Sub
    End If
    If moj_msgbox("Jeste li sigurni ?", "Spremanje", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then Exit Sub

    Dim r As New SqlClient.SqlCommand("", myConnection)
    Dim t As SqlClient.SqlTransaction = Nothing
    Try
      t = myConnection.BeginTransaction()
      r.Transaction = t
      If Me.nud_id.Value <> 0 Then
        ' An existing group (id is an identity) is updated in place, so it keeps its id.
        r.CommandText = "update grupe_konta set naziv=@naziv, " & If(Me.Tag = "0", "konto_mp=@konto_mp, konto_vp=@konto_vp", "konto_trosak=@konto_mp, konto_zaliha=@konto_vp") & " where id=@id"
      ElseIf Me.Tag = "0" Then
        r.CommandText = "delete from grupe_konta where id=" & CStr(Me.nud_id.Value) + "; insert into grupe_konta (naziv, vrsta, konto_mp, konto_vp) values (@naziv,0,@konto_mp,@konto_vp)"
      Else
        r.CommandText = "delete from grupe_konta where id=" & CStr(Me.nud_id.Value) + "; insert into grupe_konta (naziv, vrsta, konto_trosak, konto_zaliha) values (@naziv,1,@konto_mp,@konto_vp)"
      End If
      r.Parameters.AddWithValue("@id", Me.nud_id.Value)
      r.Parameters.AddWithValue("@naziv", Me.txt_naziv_konta.Text)
      ' The mp/trosak box always fills the first column of the chosen pair, and the vp/zaliha box
      ' fills the second.
      r.Parameters.AddWithValue("@konto_mp", Me.txt_konto_mp_trosak.Text)
      r.Parameters.AddWithValue("@konto_vp", txt_konto_vp_zaliha.Text)
      r.ExecuteNonQuery()
      t.Commit()

      Me.Close()
    Catch ex As Exception
      ' t stays Nothing if BeginTransaction failed, and a finished SqlTransaction has no
      ' Connection, so Rollback runs only on a live transaction.
      If t IsNot Nothing AndAlso t.Connection IsNot Nothing Then t.Rollback()
      moj_msgbox(ex.Message, "Uuuups", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
    End Try
  End Sub

  Private Sub txt_konto_mp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_konto_mp_trosak.TextChanged

  End Sub

  Private Sub frm_grupe_konta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub

  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    Me.BackColor = postavi_boje(Me)
    ' Localizer.Active is shared, so this changes DevExpress editor texts application-wide.
    DevExpress.XtraEditors.Controls.Localizer.Active = New SmartOffice.MsgBoxLocalizer
    ' Add any initialization after the InitializeComponent() call.

  End Sub


End Class
