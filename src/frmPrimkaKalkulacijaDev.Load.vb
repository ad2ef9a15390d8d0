' Sets up the form for cboMT and cboDobavljac. On load it fills both combo boxes, stops with a
' message if ZBO_Z finds nothing for the chosen cboMT value, and otherwise sets the year and the
' stock labels. TabPage2 is shown only when mAzurirajMaticneDrugeDrzave is set.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Control
Partial Public Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub frmPrimkaKalkulacijaDev_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape acts in steps: with text in txtEAN it starts a new item, then it moves focus to
        ' cboMT, and only then closes the form.
        If e.KeyCode = Keys.Escape Then
            ' The next condition checks whether cboMT already has focus, so the line under it runs
            ' only when it does not.
            If txtEAN.Text <> Nothing Then
                NovaStavka()
                txtEAN.Focus()
            ElseIf txtEAN.Text = Nothing And Not Me.cboMT.Focused Then
                Me.cboMT.Focus()
            Else
                Me.Close()
            End If
            Exit Sub
        End If
    End Sub


    Private Sub frmPrimkaKalkulacijaDev_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ID 99999999 matches every MT row. The group by collapses the duplicates that several
        ' MTOper rows would produce.
        Me.cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' Val turns a missing or non-numeric saved value into 0.
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        Me.cboDobavljac.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        Me.cboDobavljac.DisplayMember = "NazivTvrtke"
        Me.cboDobavljac.ValueMember = "ID"

        ' Returning here skips the year, the labels and the TabPage2 setup.
        If ZBO_Z(CInt(Me.cboMT.SelectedValue)) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        nudGodina.Value = ZBO_Datum(CInt(Me.cboMT.SelectedValue)).Year

        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            lblZalihaTXT.Visible = True
            lblZaliha.Visible = True
        Else
            lblZalihaTXT.Visible = False
            lblZaliha.Visible = False
        End If

        Try
            If Not mAzurirajMaticneDrugeDrzave Then
                TabControl1.TabPages.Remove(TabPage2)
                Exit Sub
            End If


            ' Removing before adding leaves TabPage2 in the control once, as the last tab.
            TabControl1.TabPages.Remove(TabPage2)
            TabControl1.TabPages.Add(TabPage2)

            ' The country mDrzava is left out of the list.
            cboDrzava.DataSource = SelectResult("Select id,Drzava from Drzave where ID <>" & mDrzava & " order by ID", Nothing, True)
            cboDrzava.DisplayMember = "Drzava"
            cboDrzava.ValueMember = "ID"

            PostaviValutu()
        Catch ex As Exception
            Poruka(ex.Message)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
End Class
