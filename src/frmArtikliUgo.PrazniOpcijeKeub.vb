' Runs the list, reset and side-panel logic of the article master-data form. NapuniGrid fills
' dgvArtikliUgo from SQL filtered by kind, name and department, and selecting a row loads that
' article through PrikaziArtikl and prikaz. Prazni and Prazni2 put the edit controls back to their
' defaults before a new entry, a reload or a delete. The new-entry, delete and picture actions
' first require OvaBaza.IsGlavna. Option and identifier texts come from database lookups on group
' numbers, and the Keub tab builds its group and subgroup lists from the chosen article kind,
' through handlers that trigger one another in a fixed order.
Imports System.Drawing.Imaging 'potrebni Import
Imports System.Data.SqlClient
Imports System.IO
Imports ChilkatDotNet2
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting 'may require referencing....
Imports DevExpress.XtraReports.UI
Imports SmartOffice.DeviceFactory
Imports SmartOffice.DeviceFactory.FiscalDeviceFactory
Imports System.ServiceModel

Imports SmartOffice.DBModel
Imports SmartOffice.DBModel.Models
Imports System.Data.Entity.Validation


Partial Public Class frmArtikliUgo
    Inherits XtraForm

    ''' <summary>
    ''' Resets every edit control to the defaults of a new article, including the code box and the
    ''' prepaid, voucher and return flags. btnNoviUnos_Click, the sort combo, delete and show-all
    ''' all call it before they refill anything.
    ''' </summary>
    Sub Prazni()
        txtSifraBarcode.Text = Nothing
        txtNazivArtikla.Text = Nothing
        txtNazivKasa.Text = Nothing
        txtStraniNaziv.Text = Nothing
        txtOpisJela.Text = Nothing
        nudRokUpotrebe.Value = 1
        nudKalo.Value = 0
        nudIDArtikla.Value = 0
        chkUskladjenje.Checked = False
        rbAktivanDA.Checked = True
        nudIDArtiklaVanjski.Value = 0
        nudIDOdjelaVanjski.Value = 0
        chkHotel.Checked = False
        chkDozvoljenUnosMase.Checked = False
        chkDnevnaPonuda.Checked = False
        chkDozvoljenHAKPopust.Checked = False

        'Kompat sa parent formom
        nudOpcija1.Value = 0
        nudOpcija2.Value = 0
        nudOpcija3.Value = 0
        nudOpcija4.Value = 0
        nudOpcija5.Value = 0

        txtOpcija1.Text = Nothing
        txtOpcija2.Text = Nothing
        txtOpcija3.Text = Nothing
        txtOpcija4.Text = Nothing
        txtOpcija5.Text = Nothing
        chkObvezneOpcije.Checked = True

        ' popunjavanje prazno
        cboIdent1.SelectedValue = 0
        cboIdent2.SelectedValue = 0
        cboIdent3.SelectedValue = 0
        cboIdent4.SelectedValue = 0
        cboIdent5.SelectedValue = 0

        chkSlike.Checked = False
        rbOmanDa.Checked = True

        nudKoefJMJDodatno.Value = 1
        chkPolaPola.Checked = False
        chkArtiklKaoPoruka.Checked = False 'u OFFICE-u napravljeno ali ne kod pocetne forme iz brivovik Artikli.prg
        chkOtvoreniOpis.Checked = False 'od 17.09.2012
        pic2ndDisplay.Image = Nothing

        chkObavezanKupac.Checked = False
        txtVanjskiID.Clear()
        chkMiniBar.Checked = False
        nudMultiplikatorKolicine.Value = 0
        chkPrepaid.Checked = False
        chkBon.Checked = False
        chkPovrat.Checked = False

    End Sub

    ''' <summary>
    ''' Same reset as Prazni but keeps txtSifraBarcode, so a typed or generated code survives. It
    ''' also leaves the mass-entry, daily-offer, prepaid, voucher and return flags as they are.
    ''' </summary>
    Public Sub Prazni2()
        txtNazivArtikla.Text = Nothing
        txtNazivKasa.Text = Nothing
        txtStraniNaziv.Text = Nothing
        txtOpisJela.Text = Nothing
        nudRokUpotrebe.Value = 1
        nudKalo.Value = 0
        nudIDArtikla.Value = 0
        chkUskladjenje.Checked = False
        rbAktivanDA.Checked = True
        nudIDArtiklaVanjski.Value = 0
        nudIDOdjelaVanjski.Value = 0
        chkHotel.Checked = False
        chkDozvoljenHAKPopust.Checked = False

        'Kompat sa parent formom
        nudOpcija1.Value = 0
        nudOpcija2.Value = 0
        nudOpcija3.Value = 0
        nudOpcija4.Value = 0
        nudOpcija5.Value = 0

        txtOpcija1.Text = Nothing
        txtOpcija2.Text = Nothing
        txtOpcija3.Text = Nothing
        txtOpcija4.Text = Nothing
        txtOpcija5.Text = Nothing
        chkObvezneOpcije.Checked = True


        cboIdent1.SelectedValue = 0
        cboIdent2.SelectedValue = 0
        cboIdent3.SelectedValue = 0
        cboIdent4.SelectedValue = 0
        cboIdent5.SelectedValue = 0

        chkSlike.Checked = False
        rbOmanDa.Checked = True

        nudKoefJMJDodatno.Value = 1
        chkPolaPola.Checked = False
        chkArtiklKaoPoruka.Checked = False
        chkOtvoreniOpis.Checked = False 'od 17.09.2012
        pic2ndDisplay.Image = Nothing

        chkObavezanKupac.Checked = False
        txtVanjskiID.Clear()
        chkMiniBar.Checked = False
        nudMultiplikatorKolicine.Value = 0
    End Sub

#Region "SLIKE"

    ''' <summary>
    ''' Loads a picture for the article from a .jpg or .gif file into picKasa and stores it through
    ''' SpremanjeSlike. On a non-main database it stops with the master-data message before any
    ''' dialog opens.
    ''' </summary>
    Private Sub btnSlike_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSlike.Click
        Dim retVal As Long
        If Not (OvaBaza.IsGlavna) Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        OpenFileDialog1.Filter = MLString.ml_string(3383, "slike (*.jpg;*.gif)|*.jpg;*.gif")
        ' ShowDialog returns a DialogResult; it is held in a Long and compared with
        ' DialogResult.OK.
        retVal = OpenFileDialog1.ShowDialog()
        If retVal = DialogResult.OK Then
            ' Open the file if the file exists.
            If OpenFileDialog1.CheckFileExists And OpenFileDialog1.CheckPathExists Then
                lblSlika.Text = OpenFileDialog1.FileName
                ' The picture is copied from the file, so the file is not kept open while the image is in use.
                Dim staraSlika As Drawing.Image = picKasa.Image
                Using izvorSlika As New Drawing.Bitmap(lblSlika.Text)
                    picKasa.Image = New Drawing.Bitmap(izvorSlika)
                End Using
                ' The old image is disposed only after picKasa holds the new one, so the control
                ' never shows a disposed bitmap.
                If staraSlika IsNot Nothing Then staraSlika.Dispose()
                ' Passes False, the same flag value BrisanjeSlike uses for picKasa rather than
                ' pic2ndDisplay.
                SpremanjeSlike(Convert.ToInt32(nudIDArtikla.Value), False)
            End If
        End If
    End Sub

#End Region

#Region "DEFAULTI"

    ''' <summary>
    ''' Starts a new article. Save is enabled, while Delete and New are disabled until the form is
    ''' reset elsewhere. With mAutoGenPlu the code is generated and locked; otherwise the user types
    ''' it.
    ''' </summary>
    Public Sub btnNoviUnos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNoviUnos.Click
        'moguće definirati jedino na glavnoj bazi
        If Not (OvaBaza.IsGlavna) Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        lblIDArtikla.Text = ""
        btnSpremi.Enabled = True
        btnBrisi.Enabled = False
        btnNoviUnos.Enabled = False 'stavljeno zbog resetiranja novog unosa i radidpovratnaveze -koja uvijek resetorana kao prazna

        Prazni()
        If mAutoGenPlu Then
            txtSifraBarcode.Enabled = False
            txtSifraBarcode.Text = ZadnjaSifra()
            txtNazivArtikla.Focus()
        Else
            txtSifraBarcode.Enabled = True
            txtSifraBarcode.Text = Nothing
            ' The text was just set to Nothing, so Len gives 0 and this only puts the caret at the
            ' start.
            txtSifraBarcode.Select(0, Len(txtSifraBarcode.Text))
            txtSifraBarcode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds the next automatic code: the largest numeric tail of codes that begin with "*", plus
    ''' one. For example, with "*7", "*41" and "*abc", ISNUMERIC drops "abc", MAX gives 41 and the
    ''' result is "*42".
    ''' </summary>
    Private Function ZadnjaSifra() As String
        Dim DT As DataTable
        ' In LIKE, "*" is a literal character, so only codes that start with an asterisk count.
        ' SUBSTRING from position 2 drops that asterisk before the bigint conversion.
        DT = SelectResult("Select max(convert(bigint,substring(ean,2,20))) as EAN from EAN where EAN like '*%' and isnumeric(substring(ean,2,20))=1 order by ean desc", Nothing, True)

        ' MAX without GROUP BY returns one row even when nothing matches. An empty or
        ' all-non-numeric table therefore reaches the DBNull branch, and both branches yield "*1".
        If DT.Rows.Count = 0 Then
            ZadnjaSifra = "*1" : Exit Function
        ElseIf IsDBNull(DT.Rows(0)("Ean")) Then
            ZadnjaSifra = "*1"
        Else
            Dim BroDio As Long = 0
            BroDio = Trim(DT.Rows(0)("Ean"))
            ' + binds tighter than &, so BroDio + 1 is computed first and then appended: 41
            ' becomes "*42", not "*411".
            ZadnjaSifra = "*" & BroDio + 1
        End If
    End Function

#End Region

#Region "PRETRAGA ARTIKALA"
    ''' <summary>
    ''' Index 0 of the kind combo becomes -1, which NapuniGrid maps to 999 (all sellable kinds).
    ''' Index 8 becomes 7, which NapuniGrid maps to 11.
    ''' </summary>
    Private Sub cboSortVrstaArtikla_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboSortVrstaArtikla.SelectionChangeCommitted
        Prazni()
        txtInput.Clear()
        NapuniGrid(cboSortVrstaArtikla.SelectedIndex - 1, txtInput.Text, cboSortOdjeli.SelectedValue)
    End Sub

    ''' <summary>
    ''' Chooses one of six queries from the kind code and the name filter. 999 means kinds below 9
    ''' plus 11 and 22, 6 means daily-offer articles joined through Artikli_Dodatno, and any other
    ''' number is an exact Vrsta match. Odjel -1 adds no department condition.
    ''' </summary>
    Private Sub NapuniGrid(Optional ByVal Vrsta As Integer = 999, Optional ByVal PretragaNaziv As String = "", Optional ByVal Odjel As Integer = -1)
        Dim StrOdjel As String = ""
        If Odjel <> -1 Then StrOdjel = " and Odjel=" & Odjel
        If Vrsta = -1 Then Vrsta = 999
        If Vrsta = 7 Then Vrsta = 11
        ' Doubles apostrophes so a name such as O'Hara stays inside the quoted LIKE literal.
        PretragaNaziv = Replace(PretragaNaziv, "'", "''")
        ' The branches cover every pair of "all kinds / kind 6 / other kind" with "name empty /
        ' not empty". Example: Vrsta 2 with "sok" runs the kind-and-name query with Vrsta = 2 and
        ' Naziv like '%sok%'.
        If Vrsta = 999 And PretragaNaziv = "" Then
            dgvArtikliUgo.DataSource = SelectResult("Select ID, Naziv from Artikli where (Vrsta < 9 or Vrsta=11 or Vrsta=22)" & StrOdjel & " order by Naziv", Nothing, True)
        ElseIf Vrsta <> 999 And Vrsta <> 6 And PretragaNaziv = "" Then  ' traži po vrsti
            dgvArtikliUgo.DataSource = SelectResult("Select ID, Naziv from Artikli where Vrsta = " & Vrsta & StrOdjel & " order by Naziv", Nothing, True)
        ElseIf Vrsta <> 999 And Vrsta <> 6 And PretragaNaziv <> "" Then   ' traži po vrsti i po nazivu
            dgvArtikliUgo.DataSource = SelectResult("Select ID, Naziv from Artikli where Vrsta = " & Vrsta & StrOdjel & " and Naziv like '%" & PretragaNaziv & "%' order by Naziv", Nothing, True)
        ElseIf Vrsta = 999 And PretragaNaziv <> "" Then  ' traži po nazivu
            dgvArtikliUgo.DataSource = SelectResult("Select ID, Naziv from Artikli where (Vrsta < 9 or Vrsta=11 or Vrsta=22)" & StrOdjel & " and Naziv like '%" & PretragaNaziv & "%' order by Naziv", Nothing, True)
        ElseIf Vrsta = 6 And PretragaNaziv <> "" Then
            dgvArtikliUgo.DataSource = SelectResult("Select ID, Naziv from Artikli inner join Artikli_Dodatno on Artikli.ID = Artikli_Dodatno.IDArtikla where Artikli_Dodatno.DnevnaPonuda = 1" & StrOdjel & " and Artikli.Naziv like '%" & PretragaNaziv & "%' order by Artikli.Naziv", Nothing, True)
        ElseIf Vrsta = 6 And PretragaNaziv = "" Then  ' traži po kategoriji 6- Dnevna Ponuda
            dgvArtikliUgo.DataSource = SelectResult("Select ID, Naziv from Artikli inner join Artikli_Dodatno on Artikli.ID = Artikli_Dodatno.IDArtikla where Artikli_Dodatno.DnevnaPonuda = 1" & StrOdjel & " order by Naziv", Nothing, True)
        End If
    End Sub


    'Statičke opcije po grupama
    Private Function mNazivOpcijeGastro(ByVal mIDGrupe As Integer) As String
        mNazivOpcijeGastro = ""
        Dim DT As DataTable
        DT = SelectResult("Select * from OpcijeArtiklaGastro where IDGrupe = " & mIDGrupe & " and Aktivno = 1 order by IDGrupe, IDOpcije ", Nothing, True)
        If DT.Rows.Count > 0 Then
            For x As Integer = 0 To DT.Rows.Count - 1
                mNazivOpcijeGastro = mNazivOpcijeGastro & DT.Rows(x)("NazivOpcije") & ", "
            Next
        End If
    End Function

    ''' <summary>
    ''' Lets the user pick an option group for slot 1 in frmOpcijeOdabir and shows that group's
    ''' option names.
    ''' </summary>
    Private Sub btnOpcije1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpcije1.Click
        Dim mIDGrupe As Integer = frmOpcijeOdabir.OpcijeGastroArtikala
        ' If the picked group differs from the current value, ValueChanged already fills the text.
        ' The explicit call below also covers picking the same group again, when no event fires.
        nudOpcija1.Value = mIDGrupe
        If nudOpcija1.Value > 0 Then txtOpcija1.Text = mNazivOpcijeGastro(nudOpcija1.Value)
    End Sub

    ''' <summary>
    ''' Keeps txtOpcija1 in step with the group number on every change, including changes made by
    ''' Prazni, Prazni2 and btnOpcije1_Click.
    ''' </summary>
    Private Sub nudOpcija1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudOpcija1.ValueChanged
        txtOpcija1.Text = mNazivOpcijeGastro(nudOpcija1.Value)
    End Sub

    ''' <summary>
    ''' Same picker flow as btnOpcije1_Click, for slot 2.
    ''' </summary>
    Private Sub btnOpcije2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpcije2.Click
        Dim mIDGrupe As Integer = frmOpcijeOdabir.OpcijeGastroArtikala
        nudOpcija2.Value = mIDGrupe
        If nudOpcija2.Value > 0 Then txtOpcija2.Text = mNazivOpcijeGastro(nudOpcija2.Value)
    End Sub

    Private Sub nudOpcija2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudOpcija2.ValueChanged
        txtOpcija2.Text = mNazivOpcijeGastro(nudOpcija2.Value)
    End Sub

    ''' <summary>
    ''' Same picker flow as btnOpcije1_Click, for slot 3.
    ''' </summary>
    Private Sub btnOpcije3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpcije3.Click
        Dim mIDGrupe As Integer = frmOpcijeOdabir.OpcijeGastroArtikala
        nudOpcija3.Value = mIDGrupe
        If nudOpcija3.Value > 0 Then txtOpcija3.Text = mNazivOpcijeGastro(nudOpcija3.Value)
    End Sub

    Private Sub nudOpcija3_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudOpcija3.ValueChanged
        txtOpcija3.Text = mNazivOpcijeGastro(nudOpcija3.Value)
    End Sub

    ''' <summary>
    ''' Same picker flow as btnOpcije1_Click, for slot 4.
    ''' </summary>
    Private Sub btnOpcije4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpcije4.Click
        Dim mIDGrupe As Integer = frmOpcijeOdabir.OpcijeGastroArtikala
        nudOpcija4.Value = mIDGrupe
        If nudOpcija4.Value > 0 Then txtOpcija4.Text = mNazivOpcijeGastro(nudOpcija4.Value)
    End Sub

    Private Sub nudOpcija4_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudOpcija4.ValueChanged
        txtOpcija4.Text = mNazivOpcijeGastro(nudOpcija4.Value)
    End Sub

    ''' <summary>
    ''' Same picker flow as btnOpcije1_Click, for slot 5.
    ''' </summary>
    Private Sub btnOpcije5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpcije5.Click
        Dim mIDGrupe As Integer = frmOpcijeOdabir.OpcijeGastroArtikala
        nudOpcija5.Value = mIDGrupe
        If nudOpcija5.Value > 0 Then txtOpcija5.Text = mNazivOpcijeGastro(nudOpcija5.Value)
    End Sub

    Private Sub nudOpcija5_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudOpcija5.ValueChanged
        txtOpcija5.Text = mNazivOpcijeGastro(nudOpcija5.Value)
    End Sub

    'Statičke opcije po grupama
    Private Function mNazivIdentGastro(ByVal mIDGrupe As Integer) As String
        mNazivIdentGastro = ""
        Dim DT As DataTable
        DT = SelectResult("Select * from Identifikatori where IDGrupe = " & mIDGrupe & " order by IDGrupe, IdentID ", Nothing, True)
        If DT.Rows.Count > 0 Then
            For x As Integer = 0 To DT.Rows.Count - 1
                mNazivIdentGastro = mNazivIdentGastro & DT.Rows(x)("NazivIdent") & ", "
            Next
        End If
    End Function

#End Region

#Region "1.MJESTO ZA DODAVANJE NOVIH POLJA *TAB1"


    Private Sub chkUskladjenje_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles chkUskladjenje.LostFocus

    End Sub

    Private Sub rbProdajni_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbProdajni.LostFocus

    End Sub
    Private Sub rbTrosakUsluga_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbUsluga.LostFocus

    End Sub
    Private Sub rbSastojak_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbSastojak.LostFocus

    End Sub
    Private Sub rbProizSastojak_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbProizSastojak.LostFocus

    End Sub
    Private Sub rbMenuArtikl_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbMenuArtikl.LostFocus

    End Sub
    Private Sub rbAktivanDA_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbAktivanDA.LostFocus

    End Sub
    Private Sub rbAktivanNE_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbAktivanNE.LostFocus

    End Sub
    Private Sub chkSlike_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles chkSlike.LostFocus

    End Sub
    Private Sub rbOmanDa_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbOmanDa.LostFocus

    End Sub
    Private Sub rbOmanNe_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbOmanNe.LostFocus

    End Sub

    Private Sub picKasa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picKasa.Click

    End Sub


    ''' <summary>
    ''' Only hides gb_grupa_konta when this kind is chosen; nothing here shows it again when another
    ''' kind is selected.
    ''' </summary>
    Private Sub rbTrosak_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbTrosak.CheckedChanged
        If rbTrosak.Checked = True Then
            gb_grupa_konta.Visible = False
        End If
    End Sub

    Private Sub rbTrosak_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbTrosak.GotFocus

    End Sub

    Private Sub rbTrosak_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rbTrosak.LostFocus

    End Sub


#End Region

#Region "Brisanje"
    ''' <summary>
    ''' Deletes the current article after three checks in order: main database, not a hotel service,
    ''' and permission 322 for gUserID. It then reloads the list and moves the selection near the
    ''' deleted row.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrisi.Click
        If Not (OvaBaza.IsGlavna) Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If rbUslugaHotel.Checked = True Then
            XtraMessageBox.Show(MLString.ml_string(3474, "PROMJENA PODATAKA ZA HOTELSKE USLUGE JE MOGUĆA KROZ SmartHotel !"), MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not (DozvolaOK(322, gUserID, True)) Then
            Exit Sub
        End If
        BrisanjeArtikli(nudIDArtikla.Value)
        Try
            ' lblIDArtikla briefly holds the grid index of the deleted row. If nothing is
            ' selected, SelectedRows(0) throws and the outer Catch only clears the label.
            lblIDArtikla.Text = dgvArtikliUgo.SelectedRows(0).Index
            Call Prazni()
            Try
                NapuniGrid(cboSortVrstaArtikla.SelectedIndex - 1, txtInput.Text, cboSortOdjeli.SelectedValue)
            Catch ex As Exception
                poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(3478, "Greška kod učitavanja artikala iz baze.") & vbCrLf & ex.Message, MLString.ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            Try
                ' An empty filtered list falls back to the full list. Otherwise the row above the
                ' old position is selected: a delete at index 5 selects index 4. Index 0 gives -1,
                ' which throws and is caught.
                If dgvArtikliUgo.RowCount = 0 Then
                    NapuniGrid(-1, "", -1)
                Else
                    dgvArtikliUgo.Rows(Convert.ToInt32(lblIDArtikla.Text) - 1).Selected = True
                End If
            Catch ex As Exception
                lblIDArtikla.Text = ""
            End Try
            ' The label is cleared on every path, so the temporary index never stays visible.
            lblIDArtikla.Text = ""
        Catch ex As Exception
            lblIDArtikla.Text = ""
        End Try
    End Sub

#End Region

#Region "Select First Record after delete-last record deleted"

    ''' <summary>
    ''' Shows the article in the first selected row. SelectedRows(0) throws while the grid has no
    ''' selection, for example during rebinding, and that is deliberately ignored.
    ''' </summary>
    Private Sub dgvArtikliUgo_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvArtikliUgo.SelectionChanged
        Try
            PrikaziArtikl(Convert.ToInt64(dgvArtikliUgo.SelectedRows(0).Cells("ID").Value))
        Catch ex As Exception
            ' tu se nista ne desava
        End Try

    End Sub

    ''' <summary>
    ''' Resets both filters to their "all" positions: combo index 0 matches the -1 that NapuniGrid
    ''' reads as 999, and department -1 adds no condition.
    ''' </summary>
    Private Sub btnSviArtikli_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSviArtikli.Click
        Try
            Call Prazni()
            cboSortVrstaArtikla.SelectedIndex = 0
            cboSortOdjeli.SelectedValue = -1
            NapuniGrid(-1, "", -1)
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3478, "Greška kod učitavanja artikala iz baze.") & vbCrLf & ex.Message, MLString.ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Acts only when TabControl1.SelectedIndex is 4. It fills the Keub group list for the
    ''' article's kind, then restores any saved Keub row or clears the choice.
    ''' </summary>
    Private Sub TabControl1_Selecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs) Handles TabControl1.Selecting
        Dim idx As Integer
        Dim DT As DataTable
        idx = Me.TabControl1.SelectedIndex

        Select Case idx
            Case 4 ' kod promjene taba na Keuboteka!
                cboGrupaKeub.Items.Clear()
                ' The group lists depend on the kind: two groups for rbProizSastojak, three for
                ' rbSastojak. Any other kind disables the whole Keub panel.
                If rbProizSastojak.Checked = True Then
                    chkKeub.Checked = False
                    chkKeub.Enabled = True
                    cboGrupaKeub.Enabled = True
                    cboGrupaKeub.Items.Add(MLString.ml_string(3485, "KRUH"))
                    cboGrupaKeub.Items.Add(MLString.ml_string(3484, "PECIVO I DRUGI PEKARSKI PROIZVODI"))
                ElseIf rbSastojak.Checked = True Then
                    chkKeub.Checked = False
                    chkKeub.Enabled = True
                    cboGrupaKeub.Enabled = True
                    cboGrupaKeub.Items.Add(MLString.ml_string(3486, "BRAŠNO"))
                    cboGrupaKeub.Items.Add(MLString.ml_string(3487, "GOTOVE SMJESE"))
                    cboGrupaKeub.Items.Add(MLString.ml_string(3488, "KONCENTRATI"))
                Else
                    chkKeub.Checked = False
                    chkKeub.Enabled = False
                    cboGrupaKeub.Enabled = False
                    cboPodgrupaKeub.Enabled = False
                End If
                DT = SelectResult("Select * from Artikli_Dodatno where IDArtikla=" & nudIDArtikla.Value & " and Keub=1", Nothing, True)
                ' A saved row is applied only when the kind offers groups. GrupaKeub and
                ' PodgrupaKeub are stored 1-based, hence the -1.
                If DT.Rows.Count > 0 AndAlso cboGrupaKeub.Items.Count > 0 Then
                    ' Checking the box raises chkKeub_CheckedChanged, whose PostaviKeubCheck
                    ' resets both combos to index 0. The two lines after it must therefore run
                    ' afterwards to put the saved values back.
                    chkKeub.Checked = True
                    ' The group must be set before the subgroup: changing the group raises
                    ' cboGrupaKeub_SelectedIndexChanged, which rebuilds the subgroup list and
                    ' selects its first entry.
                    cboGrupaKeub.SelectedIndex = DT.Rows(0)("GrupaKeub") - 1
                    cboPodgrupaKeub.SelectedIndex = DT.Rows(0)("PodgrupaKeub") - 1
                Else
                    chkKeub.Checked = False
                    cboGrupaKeub.SelectedIndex = -1
                    cboPodgrupaKeub.SelectedIndex = -1
                    PostaviKeubCheck()
                End If

            Case Else

        End Select

    End Sub

#Region "Keuboteka"
    ''' <summary>
    ''' Rebuilds the subgroup list from kind and group and selects its first entry. For rbSastojak
    ''' only group 0 has subgroups (five), so groups 1 and 2, index -1 and any other kind end in the
    ''' Else branch with an empty, disabled list.
    ''' </summary>
    Private Sub cboGrupaKeub_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboGrupaKeub.SelectedIndexChanged
        Try
            cboPodgrupaKeub.Items.Clear()
            cboPodgrupaKeub.Enabled = True
            If rbProizSastojak.Checked = True And cboGrupaKeub.SelectedIndex = 0 Then
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3489, "BIJELI"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3490, "POLUBIJELI"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3491, "CRNI"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3492, "RAŽENI"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3493, "KUKURUZNI"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3494, "MIJEŠANI"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3495, "OSTALI"))

                cboPodgrupaKeub.SelectedIndex = 0

            ElseIf rbProizSastojak.Checked = True And cboGrupaKeub.SelectedIndex = 1 Then
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3496, "PECIVO"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3497, "OSTALI PROIZVODI"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3498, "IZ GOTOVE SMJESE"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3499, "IZ KONCENTRATA"))
                cboPodgrupaKeub.SelectedIndex = 0

            ElseIf rbSastojak.Checked = True And cboGrupaKeub.SelectedIndex = 0 Then
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3500, "BIJELO"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3501, "POLUBIJELO"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3502, "CRNO"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3503, "RAŽENO"))
                cboPodgrupaKeub.Items.Add(MLString.ml_string(3504, "KUKURUZNO"))
                cboPodgrupaKeub.SelectedIndex = 0

            Else
                cboPodgrupaKeub.Enabled = False
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs prikaz on every row entry, in addition to the PrikaziArtikl call in SelectionChanged.
    ''' </summary>
    Private Sub dgvArtikliUgo_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvArtikliUgo.RowEnter
        prikaz()
    End Sub

    ''' <summary>
    ''' Enables the Keub combos and selects their first entries when chkKeub is checked; otherwise
    ''' it disables and clears them. Setting the group index to 0 raises SelectedIndexChanged, which
    ''' fills the subgroup list before its index is set.
    ''' </summary>
    Sub PostaviKeubCheck()
        Try
            If chkKeub.Checked = True Then
                cboGrupaKeub.Enabled = True
                cboPodgrupaKeub.Enabled = True
                cboGrupaKeub.SelectedIndex = 0
                ' If the kind gave no groups, setting index 0 above throws ArgumentOutOfRange. The
                ' Catch below then skips this line silently.
                cboPodgrupaKeub.SelectedIndex = 0
            Else
                cboGrupaKeub.Enabled = False
                cboPodgrupaKeub.Enabled = False
                cboGrupaKeub.SelectedIndex = -1
                cboPodgrupaKeub.SelectedIndex = -1
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads the saved Keub row for the current article, then calls PostaviKeubCheck. Because that
    ''' call runs last, its indices (0 when checked, -1 when not) are the ones left in place;
    ''' TabControl1_Selecting sets the saved values again after checking the box.
    ''' </summary>
    Private Sub chkKeub_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkKeub.CheckedChanged
        Try
            Dim DT As DataTable
            DT = SelectResult("Select * from Artikli_Dodatno where IDArtikla=" & nudIDArtikla.Value & " and Keub=1", Nothing, True)
            If DT.Rows.Count > 0 Then
                cboGrupaKeub.SelectedIndex = DT.Rows(0)("GrupaKeub") - 1
                cboPodgrupaKeub.SelectedIndex = DT.Rows(0)("PodgrupaKeub") - 1
            Else
                cboGrupaKeub.SelectedIndex = -1
                cboPodgrupaKeub.SelectedIndex = -1
            End If
            PostaviKeubCheck()
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "Brisanje Slika"

    ''' <summary>
    ''' Removes the article's main picture, only on the main database.
    ''' </summary>
    Private Sub btnBrisiSliku_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrisiSliku.Click
        If Not (OvaBaza.IsGlavna) Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        BrisanjeSlike(nudIDArtikla.Value, False)
    End Sub

    ''' <summary>
    ''' m2ndDisplay selects which picture is cleared: False clears picKasa and the Picture column,
    ''' True clears pic2ndDisplay and Picture2ndDisplay. The column is set to an empty string, not
    ''' NULL.
    ''' </summary>
    Private Sub BrisanjeSlike(ByVal IDArtikla As Long, ByVal m2ndDisplay As Boolean)
        Dim NewCmd As New SqlCommand("", myConnection)
        If m2ndDisplay = False Then
            picKasa.Image = Nothing
            lblSlika.Text = ""
            NewCmd.CommandText = "Update Artikli set Picture = '' where ID=" & IDArtikla
        Else
            pic2ndDisplay.Image = Nothing
            lblSlika2ndDisplay.Text = ""
            NewCmd.CommandText = "Update Artikli set Picture2ndDisplay = '' where ID=" & IDArtikla
        End If
        ' The controls are cleared before the update runs. If it fails, the message is shown but
        ' the form stays cleared while the row keeps its old value.
        Try
            NewCmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region


    Private Sub nudKoefJMJDodatno_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles nudKoefJMJDodatno.GotFocus
        ' Selects the whole value on entry, so typing replaces the coefficient instead of adding
        ' to it.
        nudKoefJMJDodatno.Select(0, Len(nudKoefJMJDodatno.Text))

    End Sub

    Private Sub nudKoefJMJDodatno_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles nudKoefJMJDodatno.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control in tab order, like Tab.
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudKoefJMJDodatno_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles nudKoefJMJDodatno.LostFocus

    End Sub

End Class
