' Prepares the catering article form for use. On load it sets whether the barcode field is
' editable from mAutoGenPlu, warns about missing master data, and fills the lookup combos. It then
' shows or hides controls and buttons from the registry values Drzava and Aplikacija, and loads
' the article grid. Each lookup filler binds a SelectResult table to one combo and selects a value
' of 0. Identifier groups one to five get their label text from IdentifikatoriGrupe, and a group
' is shown only if it has real identifiers. F5 clears the search box and F8 resets the form
' through Prazni and reloads the grid.
Imports DevExpress.XtraEditors

Partial Public Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Close()
    End Sub
    Private Sub frmArtikliUgo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F5 only clears the search text and focuses it without reloading. F8 reloads with the
        ' fixed arguments 0, empty text and -1, not with the values derived from the combos as on
        ' load.
        If e.KeyCode = Keys.F5 Then
            txtInput.Clear()
            txtInput.Focus()
        ElseIf e.KeyCode = Keys.F8 Then
            Prazni()
            NapuniGrid(0, "", -1)
        End If

    End Sub
    Private Sub frmArtikliUgo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When PLU codes are generated automatically, the barcode field is locked so it cannot be
        ' typed in.
        If (mAutoGenPlu) Then
            txtSifraBarcode.Enabled = False
        Else
            txtSifraBarcode.Enabled = True
        End If
        ' The checks only show messages and never stop loading, so the combos below are still
        ' bound when master data is missing.
        ProvjeriMP()
        PuniJMJ()
        PuniOdjele()
        PuniPoreze()
        PuniPPPoreze()
        PuniIdentifikatore()
        PuniProizvodjace()
        PuniZemljaPodrijetla()
        PuniUvoznik()
        PuniFinTrosak()
        ' Drzava defaults to "0" when the setting is absent. "0" shows the gbPP group, "1" shows
        ' rbProdajniBIH, and any value other than "0" also hides the second tax combo. For
        ' example, Drzava "2" hides gbPP, rbProdajniBIH and cboPorez2 together.
        If GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
            gbPP.Visible = True
            lblPP.Visible = True

        Else
            gbPP.Visible = False
            lblPP.Visible = False
        End If
        If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
            rbProdajniBIH.Visible = True
        Else
            rbProdajniBIH.Visible = False
        End If

        ' Index 0 makes the first argument to NapuniGrid below 0 - 1 = -1, so this assignment has
        ' to happen before that call.
        cboSortVrstaArtikla.SelectedIndex = 0
        ' Aplikacija defaults to "1", which disables all three buttons. Any other value enables
        ' only new entry. Delete and save start disabled in both cases.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = False
        Else
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
        End If

        dgvArtikliUgo.CurrentCell = Nothing
        ' If the department combo has no selected value, CInt of Nothing yields 0.
        NapuniGrid(cboSortVrstaArtikla.SelectedIndex - 1, txtInput.Text, CInt(cboSortOdjeli.SelectedValue))
        ' Only partners marked aktivan = 1 are offered.
        cboPartner.DataSource = SelectResult("Select id, NazivTvrtke from Adresar where aktivan=1", Nothing, True)
        cboPartner.DisplayMember = "NazivTvrtke"
        cboPartner.ValueMember = "id"
        If GetSetting("Bratenex", "OM", "Drzava", "0") <> "0" Then
            lblPorez2.Visible = False
            cboPorez2.Visible = False
        End If
    End Sub
#Region "Puni combo zemljapodrijetla i proizvodjace"
    Public Sub PuniProizvodjace()

        ' The constant row (0, '-') is unioned in from Config and acts as the "none" choice. UNION
        ' removes duplicate rows, so it appears once however many rows Config holds. The list is
        ' sorted by Naziv, and the final line selects that row.
        cboProizvodjac.DataSource = SelectResult("SELECT ID,Naziv from Proizvodjac union select 0 as ID, '-' as Naziv from Config order by Naziv", Nothing, True)
        cboProizvodjac.DisplayMember = "Naziv"
        cboProizvodjac.ValueMember = "ID"
        cboProizvodjac.SelectedValue = 0L
    End Sub
    Public Sub PuniZemljaPodrijetla()

        cboZemljaPodrijetla.DataSource = SelectResult("SELECT ID,Naziv from ZemljaPodrijetla union select 0 as ID, '-' as Naziv from Config order by Naziv", Nothing, True)
        cboZemljaPodrijetla.DisplayMember = "Naziv"
        cboZemljaPodrijetla.ValueMember = "ID"
        cboZemljaPodrijetla.SelectedValue = 0L
    End Sub
    Public Sub PuniUvoznik()

        cboUvoznik.DataSource = SelectResult("SELECT ID,Naziv from Uvoznik union select 0 as ID, '-' as Naziv from Config order by Naziv", Nothing, True)
        cboUvoznik.DisplayMember = "Naziv"
        cboUvoznik.ValueMember = "ID"
        cboUvoznik.SelectedValue = 0L
    End Sub


#End Region

    Public Sub PuniFinTrosak()
        ' No placeholder row is added here, so the assignment of 0 selects an entry only if a row
        ' with id_fintrosak 0 exists.
        cboFinTroskovi.DataSource = SelectResult("SELECT * from FinTroskovi", Nothing, True)
        cboFinTroskovi.DisplayMember = "opis_fintrosak"
        cboFinTroskovi.ValueMember = "id_fintrosak"
        cboFinTroskovi.SelectedValue = 0
    End Sub
    Public Sub PuniIdentifikatore()

        ' Everything starts hidden, so a group with no identifiers stays invisible after the
        ' checks below.
        lblGrupaIdent1.Visible = False
        lblGrupaIdent2.Visible = False
        lblGrupaIdent3.Visible = False
        lblGrupaIdent4.Visible = False
        lblGrupaIdent5.Visible = False
        cboIdent1.Visible = False
        cboIdent2.Visible = False
        cboIdent3.Visible = False
        cboIdent4.Visible = False
        cboIdent5.Visible = False

        Dim tbl As DataTable = SelectResult("Select * from IdentifikatoriGrupe order by IDGrupe", Nothing, True)

        ' With no groups defined, only the notice label is shown and the five combos are left
        ' unbound.
        If (tbl.Rows.Count = 0) Then
            lblNemaIdentifikatora.Visible = True


        Else
            lblNemaIdentifikatora.Visible = False
            ' Only IDGrupe values 1 to 5 have a label, and any other group is ignored. If one
            ' group appears in several rows, the last row's name is the one kept.
            For i As Integer = 0 To tbl.Rows.Count - 1
                If tbl.Rows(i)("IDGrupe") = 1 Then
                    lblGrupaIdent1.Text = tbl.Rows(i)("NazivGrupe")
                End If
                If tbl.Rows(i)("IDGrupe") = 2 Then
                    lblGrupaIdent2.Text = tbl.Rows(i)("NazivGrupe")
                End If
                If tbl.Rows(i)("IDGrupe") = 3 Then
                    lblGrupaIdent3.Text = tbl.Rows(i)("NazivGrupe")
                End If
                If tbl.Rows(i)("IDGrupe") = 4 Then
                    lblGrupaIdent4.Text = tbl.Rows(i)("NazivGrupe")
                End If
                If tbl.Rows(i)("IDGrupe") = 5 Then
                    lblGrupaIdent5.Text = tbl.Rows(i)("NazivGrupe")
                End If
            Next i


            ' Each combo gets a placeholder row with IdentID 0, "Bez identifikatora", unioned with
            ' that group's identifiers. The placeholder is taken from Identifikatori itself, so it
            ' exists only when that table has rows.
            cboIdent1.DataSource = SelectResult("Select 0 as IdentID, 'Bez identifikatora' as NazivIdent from Identifikatori UNION  select IdentID,NazivIdent from Identifikatori where IDGrupe=1", Nothing, True)
            cboIdent1.ValueMember = "IdentID"
            cboIdent1.DisplayMember = "NazivIdent"
            cboIdent2.DataSource = SelectResult("Select 0 as IdentID, 'Bez identifikatora' as NazivIdent from Identifikatori UNION select IdentID,NazivIdent from Identifikatori where IDGrupe=2", Nothing, True)
            cboIdent2.ValueMember = "IdentID"
            cboIdent2.DisplayMember = "NazivIdent"
            cboIdent3.DataSource = SelectResult("Select 0 as IdentID, 'Bez identifikatora' as NazivIdent from Identifikatori UNION select IdentID,NazivIdent from Identifikatori where IDGrupe=3", Nothing, True)
            cboIdent3.ValueMember = "IdentID"
            cboIdent3.DisplayMember = "NazivIdent"
            cboIdent4.DataSource = SelectResult("Select 0 as IdentID, 'Bez identifikatora' as NazivIdent from Identifikatori UNION select IdentID,NazivIdent from Identifikatori where IDGrupe=4", Nothing, True)
            cboIdent4.ValueMember = "IdentID"
            cboIdent4.DisplayMember = "NazivIdent"
            cboIdent5.DataSource = SelectResult("Select 0 as IdentID, 'Bez identifikatora' as NazivIdent from Identifikatori UNION select IdentID,NazivIdent from Identifikatori where IDGrupe=5", Nothing, True)
            cboIdent5.ValueMember = "IdentID"
            cboIdent5.DisplayMember = "NazivIdent"

            ' More than one item means at least one real identifier besides the placeholder. For
            ' example, a group with two identifiers has 3 items and is shown, while a group with
            ' none has 1 item and stays hidden.
            If cboIdent1.Items.Count > 1 Then

                lblGrupaIdent1.Visible = True
                cboIdent1.Visible = True

            End If
            If cboIdent2.Items.Count > 1 Then

                lblGrupaIdent2.Visible = True
                cboIdent2.Visible = True

            End If
            If cboIdent3.Items.Count > 1 Then

                lblGrupaIdent3.Visible = True
                cboIdent3.Visible = True

            End If
            If cboIdent4.Items.Count > 1 Then

                lblGrupaIdent4.Visible = True
                cboIdent4.Visible = True

            End If
            If cboIdent5.Items.Count > 1 Then

                lblGrupaIdent5.Visible = True
                cboIdent5.Visible = True

            End If
            ' Each combo starts on the placeholder, meaning no identifier is chosen.
            cboIdent1.SelectedValue = 0
            cboIdent2.SelectedValue = 0
            cboIdent3.SelectedValue = 0
            cboIdent4.SelectedValue = 0
            cboIdent5.SelectedValue = 0

        End If

    End Sub
    ''' <summary>
    ''' Each of the four checks runs on its own and can show a separate message, all under the same
    ''' title. The ml_string calls take a text id and a fallback text.
    ''' </summary>
    Private Sub ProvjeriMP()

        If Not PostojiJMJ() Then
            XtraMessageBox.Show(MLString.ml_string(3418, "Jedinične mjere nisu definirane."), MLString.ml_string(915, "Ugostiteljski artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If Not PostojiOdjel() Then
            XtraMessageBox.Show(MLString.ml_string(3419, "Nisu definirani odjeli."), MLString.ml_string(915, "Ugostiteljski artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If Not PostojiPDV() Then
            XtraMessageBox.Show(MLString.ml_string(3420, "Porez na dodanu vrijednost - PDV nije definiran."), MLString.ml_string(915, "Ugostiteljski artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If Not PostojiPP() Then
            XtraMessageBox.Show(MLString.ml_string(3472, "Grupe poreza na potrošnju nisu definirane."), MLString.ml_string(915, "Ugostiteljski artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
End Class
