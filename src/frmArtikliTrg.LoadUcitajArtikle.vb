' Runs the trade-article form. On load it warns about missing base data, fills the lookup combo
' boxes, loads the article grid, and then shows or hides controls according to stored settings.
' Most lookup queries add a placeholder row with ID 0 shown as '-', and select it by default, so 0
' stands for "nothing chosen". The form's key handler gives shortcuts to reload the list or jump
' to the search boxes. The load order matters: the article grid must be filled before the
' country-linking block, because that block reads the grid's row count.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports ADODB

Partial Public Class frmArtikliTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escape works in two stages. If a code is entered, the first press clears it, resets the
    ''' fields with Prazni and returns to the first tab. If the code box is empty, Escape closes the
    ''' form.
    ''' </summary>
    Private Sub frmArtikliTrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtSifraBarcode.Text <> "" Then
                txtSifraBarcode.Text = Nothing
                Prazni()
                TabControl1.SelectedIndex = 0
            Else
                Close()
            End If


        ElseIf e.KeyCode = Keys.F8 Then
            UcitajArtikle()
        ElseIf e.KeyCode = Keys.F5 Then
            txtPretraga.Focus()
        ElseIf e.KeyCode = Keys.F3 Then
            txtPretragaPoSifri.Focus()
        ElseIf e.KeyCode = Keys.F4 Then
            txtTraziSifraBarcode.Focus()

        End If

    End Sub


    Private Sub frmArtikli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Save and delete start disabled. The settings checks below can also disable the new-entry
        ' and EAN buttons.
        btnSpremi.Enabled = False
        btnBrisi.Enabled = False
        ' ProvjeriMP only shows warnings; loading continues even when base data is missing.
        ProvjeriMP()
        PuniProizvodjace()
        PuniZemljaPodrijetla()
        PuniUvoznik()
        PuniSastav()
        PuniJMJ()
        PuniOdjele()
        PuniPoreze()
        PuniFinTrosak()
        UcitajArtikle()
        UcitajIdenGrupe()
        PuniTemplate()
        ' The default value is "1", so when the setting is absent all editing buttons stay
        ' disabled.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = False
            btnDodajEAN.Enabled = False
            btnBrisiEAN.Enabled = False
        End If

        ' Only the value "4" hides nudDirTipka; any other value, including the default "0", shows
        ' it.
        If GetSetting("Bratenex", "OM", "VagaVrsta", "0") = "4" Then
            nudDirTipka.Visible = False
        Else
            nudDirTipka.Visible = True
        End If

        ' "0" (the default) shows both check boxes, and "1" or "2" hide them. Any other value
        ' leaves them as designed.
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
            chkPlaviDizel.Visible = False
            chkLozUlje.Visible = False
        ElseIf GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Then
            chkPlaviDizel.Visible = True
            chkLozUlje.Visible = True
        ElseIf GetSetting("Bratenex", "OM", "DefApp", "0") = "1" Then
            chkPlaviDizel.Visible = False
            chkLozUlje.Visible = False
        End If

        ' Any exception here is caught and ignored, so the remaining Load steps still run.
        Try
            If mAzurirajMaticneDrugeDrzave = False Then
                TabControl1.TabPages.Remove(TabPage5)
                cboTemplate.Visible = False
                lbltemplate.Visible = False
            Else
                ' Removing the tab and then adding it back moves TabPage5 to the end of the tab
                ' list.
                TabControl1.TabPages.Remove(TabPage5)
                TabControl1.TabPages.Add(TabPage5)

                ' The current country mDrzava is left out of this list; its value is concatenated
                ' into the SQL.
                cboDrzavaPovezivanja.DataSource = SelectResult("Select id,Drzava from Drzave where ID<>" & mDrzava & " order by ID", , True)
                cboDrzavaPovezivanja.DisplayMember = "Drzava"
                cboDrzavaPovezivanja.ValueMember = "ID"
                ' The template picker is offered only when the grid loaded no articles.
                If dgArtikli.RowCount > 0 Then
                    cboTemplate.Visible = False
                    lbltemplate.Visible = False
                Else
                    cboTemplate.Visible = True
                    lbltemplate.Visible = True
                End If

            End If
        Catch ex As Exception

        End Try
        cboPartner.DataSource = SelectResult("Select id, NazivTvrtke from Adresar where aktivan=1", , True)
        cboPartner.DisplayMember = "NazivTvrtke"
        cboPartner.ValueMember = "id"

        ' Any Drzava value other than "0" hides the second tax selector.
        If GetSetting("Bratenex", "OM", "Drzava", "0") <> "0" Then
            lblPorez2.Visible = False
            cboPorez2.Visible = False
        End If

    End Sub

    Sub PuniProizvodjace()


        ' UNION removes duplicate rows, so the '-' row appears once as long as Config has at least
        ' one row. Setting 0L selects that row.
        cboProizvodjac.DataSource = SelectResult("SELECT ID,Naziv from Proizvodjac union select 0 as ID, '-' as Naziv from Config order by Naziv", , True)
        cboProizvodjac.DisplayMember = "Naziv"
        cboProizvodjac.ValueMember = "ID"
        cboProizvodjac.SelectedValue = 0L
    End Sub

    Sub PuniZemljaPodrijetla()

        cboZemljaPodrijetla.DataSource = SelectResult("SELECT ID,Naziv from ZemljaPodrijetla union select 0 as ID, '-' as Naziv from Config order by Naziv", , True)
        cboZemljaPodrijetla.DisplayMember = "Naziv"
        cboZemljaPodrijetla.ValueMember = "ID"
        cboZemljaPodrijetla.SelectedValue = 0L

    End Sub

    Sub PuniUvoznik()


        cboUvoznik.DataSource = SelectResult("SELECT ID,Naziv from Uvoznik union select 0 as ID, '-' as Naziv from Config order by Naziv", , True)
        cboUvoznik.DisplayMember = "Naziv"
        cboUvoznik.ValueMember = "ID"
        cboUvoznik.SelectedValue = 0L

    End Sub

    Sub PuniSastav()


        ' Ordering by ID puts the placeholder first. The text joins ID and name, so ID 12 named
        ' "X" shows as "12 - X".
        cboSastav.DataSource = SelectResult("SELECT ID,convert(nvarchar,ID) + ' - ' + Naziv as Naziv from Sastav where IDDrzave=" & mDrzava & " union select 0 as ID, '-' as Naziv from Config order by ID", , True)
        cboSastav.DisplayMember = "Naziv"
        cboSastav.ValueMember = "ID"
        cboSastav.SelectedValue = 0L

    End Sub

    Sub PuniTemplate()


        ' This query has no placeholder row, so 0L selects nothing unless a template has ID 0.
        cboTemplate.DataSource = SelectResult("SELECT ID,Naziv from Artikli_naziv_templ", , True)
        cboTemplate.DisplayMember = "Naziv"
        cboTemplate.ValueMember = "ID"
        cboTemplate.SelectedValue = 0L

    End Sub

    Private Sub UcitajIdenGrupe()
        Dim dt As DataTable = Nothing
        dt = SelectResult("Select IDGrupe, NazivGrupe from IdentifikatoriGrupe order by IDGrupe", , True)
        dgvIdent.DataSource = dt
        dgvIdent.CurrentCell = Nothing
    End Sub
    Private Sub UcitajArtikle()

        Try
            dgArtikli.CurrentCell = Nothing
            ' A department value of -1 lists all departments. Any other value filters on Odjel. If
            ' the load fails, the exception is swallowed and the grid keeps whatever it had.
            If cboOdjeliSort.SelectedValue = -1 Then

                dgArtikli.DataSource = SelectResult("Select ID,Naziv,Sifra as 'Šifra' from Artikli where (Vrsta = 9 or Vrsta = 1 or Vrsta = 96 or Vrsta = 93 or Vrsta = 97 or Vrsta = 98 or Vrsta = 99)  order by Naziv", , True)
            Else
                dgArtikli.DataSource = SelectResult("Select ID,Naziv,Sifra as 'Šifra' from Artikli where (Vrsta = 9 or Vrsta = 1 or Vrsta = 96 or Vrsta = 93 or Vrsta = 97 or Vrsta = 98 or Vrsta = 99) and Odjel=" & CLng(cboOdjeliSort.SelectedValue) & " order by Naziv", , True)
            End If

            ' Grid depends on the query's column order of ID, Naziv and Šifra; it hides the ID
            ' column.
            Grid()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ProvjeriMP()


        ' The three checks are independent, so each missing item raises its own message box.
        If PostojiJMJ() = False Then
            XtraMessageBox.Show(MLString.ml_string(3418, "Jedinične mjere nisu definirane."), MLString.ml_string(916, "Trgovački artikli"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        If PostojiOdjel() = False Then
            XtraMessageBox.Show(MLString.ml_string(3419, "Nisu definirani odjeli."), MLString.ml_string(916, "Trgovački artikli"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        If PostojiPDV() = False Then
            XtraMessageBox.Show(MLString.ml_string(3420, "Porez na dodanu vrijednost - PDV nije definiran."), MLString.ml_string(916, "Trgovački artikli"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub Grid()
        dgArtikli.Columns(0).Visible = False
        dgArtikli.Columns(1).Width = 200
        dgArtikli.Columns(2).Width = 130
    End Sub

    Private Sub txtPretraga_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPretraga.GotFocus

        ' Selecting the whole text on focus lets the next keystroke replace the previous search
        ' term.
        txtPretraga.Select(0, Len(txtPretraga.Text))

    End Sub

    Private Sub txtPretraga_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPretraga.LostFocus


    End Sub

End Class
