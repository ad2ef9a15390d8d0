' Windows form code that lists articles by name, fills the tax and financial-cost pickers, and
' shows the article chosen in the grid. Typing in the search box reloads the grid from the Artikli
' table, and clicking a grid row loads that article. The click handler then sets which buttons are
' enabled from a registry setting, reloads the per-country article data, and hides the template
' controls.
Partial Public Class frmArtikliTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtPretraga_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPretraga.TextChanged
        ' Single quotes are doubled so the typed text stays inside the LIKE string literal; only
        ' articles whose Vrsta is one of the listed codes appear, sorted by name.
        dgArtikli.DataSource = SelectResult("Select ID,Naziv,Sifra as 'Šifra' from Artikli where naziv like '%" & txtPretraga.Text.Replace("'", "''") & "%'  and (Vrsta = 9 or Vrsta = 1 or Vrsta = 96 or Vrsta = 93 or Vrsta = 97 or Vrsta = 98 or Vrsta = 99) order by Naziv", , True)
        Grid()
    End Sub


    Public Sub PuniPoreze()
        cboPorez.DataSource = SelectResult("Select * from POREZIPDV order by ID", , True)
        cboPorez.DisplayMember = "Naziv"
        cboPorez.ValueMember = "ID"
        If cboPorez.Items.Count > 0 Then
            Try
                ' Picks the fifth tax row; with fewer than five rows the exception is swallowed
                ' and the combo keeps its default selection.
                cboPorez.SelectedIndex = 4
            Catch ex As Exception
            End Try
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3421, "Unesite poreze!"), MLString.ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


        cboPorez2.DataSource = SelectResult("Select * from POREZIPDV order by ID", , True)
        cboPorez2.DisplayMember = "Naziv"
        cboPorez2.ValueMember = "ID"
        If cboPorez2.Items.Count > 0 Then
            Try
                cboPorez2.SelectedIndex = 4
            Catch ex As Exception

            End Try
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3421, "Unesite poreze!"), MLString.ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Public Sub PuniFinTrosak()
        cboFinTroskovi.DataSource = SelectResult("SELECT * from FinTroskovi", , True)
        cboFinTroskovi.DisplayMember = "opis_fintrosak"
        cboFinTroskovi.ValueMember = "id_fintrosak"
        cboFinTroskovi.SelectedValue = 0
    End Sub

    Private Sub dgArtikli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgArtikli.Click
        ' With no stored value the setting counts as "1", so articles are shown read-only, with
        ' save, delete and new entry disabled.
        If GetSetting(AppName:="Bratenex", Section:="OM", Key:="Aplikacija", Default:="1") = "1" Then
            If dgArtikli.Rows.Count > 0 Then
                PrikaziArtikl(Convert.ToInt64(dgArtikli.SelectedRows(0).Cells("ID").Value))
            End If

            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = False

        Else
            If dgArtikli.Rows.Count > 0 Then
                PrikaziArtikl(Convert.ToInt64(dgArtikli.SelectedRows(0).Cells("ID").Value))
            End If
            ' In any other mode, save and delete become available for the loaded article.
            btnSpremi.Enabled = True
            btnBrisi.Enabled = True
        End If
        ' Runs even when the grid is empty.
        UcitajArtikleDrzave()

        cboTemplate.Visible = False
        lbltemplate.Visible = False
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
