' Loads one trade article's master data into the edit form, clears the form, fills the unit and
' department lists, starts a new entry and handles keyboard and focus events on the search and
' name boxes. Entering a code in the search box looks up the EAN table and hands the article ID to
' PrikaziArtikl. PrikaziArtikl first calls Prazni, then reads ARTIKLI, EAN and Artikli_Dodatno in
' turn, then runs NapuniMapiranje and UcitajIdentifikatore and finally selects the same article in
' dgArtikli. PuniJMJ and PuniOdjele bind the combo boxes that PrikaziArtikl later sets through
' SelectedValue, so they need to run first. The methods share the form's controls, myConnection
' and myVrstaArtikla.
Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Partial Public Class frmArtikliTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills every tab of the form for one article ID. An ID with no ARTIKLI row leaves the values
    ''' set by Prazni, but the mapping, identifier and grid steps at the end still run. Any
    ''' exception is reported by the outer Catch, and the form may then be only partly filled.
    ''' </summary>
    Public Sub PrikaziArtikl(ByVal IDArtikla As Int64)
        Dim dt As New DataTable
        ' Defaults to kind 9, the kind shown with rbRoba. It is only replaced when an ARTIKLI row
        ' is found.
        Dim vrstaArtikla As Integer = 9
        ' Clearing first means a field this method skips for the current article keeps Prazni's
        ' default rather than the previous article's value.
        Prazni()
        Try
            'prikaz maticnih podataka
            nudIDArtikla.Value = IDArtikla
            dt = SelectResult("SELECT * FROM ARTIKLI WHERE ID=" & IDArtikla, Nothing, True)
            If dt.Rows.Count = 0 Then

            Else
                vrstaArtikla = dt.Rows(0).Item("Vrsta")
                myVrstaArtikla = vrstaArtikla
                ' Only kinds 1, 9, 93, 96, 97, 98 and 99 are accepted here, and each of them has
                ' its own radio button below. For example, a row with Vrsta 2 shows the message,
                ' returns focus to txtEAN and leaves the form cleared.
                If (dt.Rows(0).Item("Vrsta") <> 1 And dt.Rows(0).Item("Vrsta") <> 9 And dt.Rows(0).Item("Vrsta") <> 97 And dt.Rows(0).Item("Vrsta") <> 98 And dt.Rows(0).Item("Vrsta") <> 99 And dt.Rows(0).Item("Vrsta") <> 96 And dt.Rows(0).Item("Vrsta") <> 93) Then
                    'Ukoliko artikl nije trgovacke vrste, jasno upozoriti korisnika !
                    XtraMessageBox.Show(ml_string(3441, "Šifra ili barkod koji ste upisali pripadaju ugostiteljskom artiklu ") + vbNewLine & vbNewLine & dt.Rows(0).Item("Naziv") & "." & vbNewLine & vbNewLine & ml_string(3442, "Za pregled ugostiteljskih artikala koristite modul") & vbNewLine & vbNewLine & ml_string(3443, "MATIČNI PODACI, ARTIKLI UGOSTITELJSKI."), ml_string(916, "Trgovački artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    dt = Nothing
                    txtEAN.SelectAll()
                    txtEAN.Focus()
                    nudIDArtikla.Value = 0
                    Exit Sub
                End If
                ' Prefixing with an empty string turns a null Naziv or NazivKasa into "" instead
                ' of raising a cast error. The other text assignments below have no such prefix.
                txtNazivArtikla.Text = "" & dt.Rows(0).Item("Naziv")
                txtNazivKasa.Text = "" & dt.Rows(0).Item("NazivKasa")
                cboJMJ.SelectedValue = dt.Rows(0).Item("JMJ")
                cboOdjel.SelectedValue = dt.Rows(0).Item("Odjel")
                nudAmbalaza.Value = dt.Rows(0).Item("Ambalaza")
                nudKalo.Value = dt.Rows(0).Item("Kalo")
                cboPorez.SelectedValue = dt.Rows(0).Item("Porez")
                cboPorez2.SelectedValue = dt.Rows(0).Item("Porez2")
                nudIDArtiklaVanjski.Value = dt.Rows(0).Item("IDArtiklaVanjski")
                nudIDOdjelaVanjski.Value = dt.Rows(0).Item("IDOdjelVanjski")
                If dt.Rows(0).Item("Uskladjenje") = True Then
                    chkUskladjenje.Checked = True
                Else
                    chkUskladjenje.Checked = False
                End If
                If dt.Rows(0).Item("Aktivan") = True Then
                    rbAktivanDA.Checked = True
                Else
                    rbAktivanNE.Checked = True
                End If
                txtStraniNaziv.Text = dt.Rows(0).Item("StraniNaziv")
                nudPrinter.Value = dt.Rows(0).Item("Printer")
                txtSifra.Text = dt.Rows(0).Item("Sifra")
                If dt.Rows(0).Item("Orderman") = True Then
                    rbOmanDa.Checked = True
                Else
                    rbOmanNe.Checked = True
                End If
                txtRadarPCode.Text = dt.Rows(0).Item("PCode")
                If dt.Rows(0).Item("ObavezanKupac") = True Then
                    chkObavezanKupac.Checked = True
                Else
                    chkObavezanKupac.Checked = False
                End If
                txtVanjskiID.Text = dt.Rows(0).Item("VanjskiID")
                If dt.Rows(0).Item("MiniBar") = True Then
                    chkMiniBar.Checked = True
                Else
                    chkMiniBar.Checked = False
                End If
                'Prepaid
                If dt.Rows(0).Item("Prepaid") = True Then
                    chkPrepaid.Checked = True
                Else
                    chkPrepaid.Checked = False
                End If
                'ArtikliBON
                If dt.Rows(0).Item("ArtikliBON") = True Then
                    chkBON.Checked = True
                Else
                    chkBON.Checked = False
                End If
                'ArtikliPOVRAT
                If dt.Rows(0).Item("ArtikliPOVRAT") = True Then
                    chkPOVRAT.Checked = True
                Else
                    chkPOVRAT.Checked = False
                End If

                If dt.Rows(0).Item("Vrsta") = 9 Then
                    rbRoba.Checked = True
                ElseIf dt.Rows(0).Item("Vrsta") = 1 Then
                    rbUsluga.Checked = True
                ElseIf dt.Rows(0).Item("Vrsta") = 97 Then
                    rbAmbPET.Checked = True
                ElseIf dt.Rows(0).Item("Vrsta") = 98 Then
                    rbAmbSTAKLO.Checked = True
                ElseIf dt.Rows(0).Item("Vrsta") = 99 Then
                    rbAmbALFE.Checked = True
                ElseIf dt.Rows(0).Item("Vrsta") = 96 Then
                    rbKonsignacija.Checked = True
                ElseIf dt.Rows(0).Item("Vrsta") = 93 Then
                    rbProizvodniTrg.Checked = True
                Else
                    rbRoba.Checked = True
                End If

                chkSlike.Checked = CBool(dt.Rows(0).Item("Slika"))
                ' When Slika is set, the image bytes are read again with a separate scalar query
                ' on myConnection rather than taken from dt. The empty Catch leaves picKasa blank
                ' when the column holds nothing that decodes as an image.
                If dt.Rows(0).Item("Slika") = True Then
                    chkSlike.Checked = True
                    btnSlike.Visible = True
                    picKasa.Image = Nothing
                    ' The ID is a number, so concatenating it produces a plain numeric filter.
                    Dim originalPicture As SqlCommand = New SqlCommand("select Picture from Artikli where ID= " & IDArtikla, myConnection)
                    Try
                        picKasa.Image = Image.FromStream(New IO.MemoryStream(CType(originalPicture.ExecuteScalar, Byte())))
                    Catch ex As Exception 'kada je picture polje, a nema slike u bazi
                    End Try
                Else
                    chkSlike.Checked = False
                    btnSlike.Visible = False
                    picKasa.Image = Nothing
                End If

                ' pic2ndDisplay
                Dim downloadBuffer() As Byte
                ' The byte array from the ARTIKLI row only decides whether there is a
                ' second-display image; a length of 0 clears it. A non-empty value is fetched
                ' again by ID and decoded the same way as the till picture.
                downloadBuffer = dt.Rows(0).Item("Picture2ndDisplay")
                If downloadBuffer.Length > 0 Then
                    pic2ndDisplay.Image = Nothing
                    Dim originalPicture2 As SqlCommand = New SqlCommand("select Picture2ndDisplay from Artikli where ID= " & IDArtikla, myConnection)
                    Try
                        pic2ndDisplay.Image = Image.FromStream(New IO.MemoryStream(CType(originalPicture2.ExecuteScalar, Byte())))
                    Catch ex As Exception 'kada je picture polje, a nema slike u bazi
                    End Try
                Else
                    pic2ndDisplay.Image = Nothing
                End If

                'EAN
                dt = SelectResult("Select * from EAN where IDArtikla=" & IDArtikla, Nothing, True)
                ' Binds the article's EAN rows to dgEAN and shows the one flagged GlavniEAN as the
                ' main code. If no row is flagged, sifraArtikla stays Nothing and the code box
                ' ends up empty.
                If dt.Rows.Count > 0 Then
                    dgEAN.DataSource = dt
                    If dgEAN.RowCount > 0 Then
                        Dim sifraArtikla As String = Nothing
                        ' The loop stops at the first flagged row, so if two rows are flagged, the
                        ' one earlier in the grid wins.
                        For i As Integer = 0 To dgEAN.RowCount - 1
                            If dgEAN.Rows(i).Cells("GlavniEAN").Value = True Then
                                sifraArtikla = dgEAN.Rows(i).Cells("EAN").Value
                                Exit For
                            End If
                        Next

                        txtSifraBarcode.Text = sifraArtikla
                    Else
                        txtSifraBarcode.Text = Nothing
                    End If
                Else
                    txtSifraBarcode.Text = Nothing
                End If
                ' Copies the main code and the name to the duplicate boxes on the other tab, so
                ' they show the same values.
                txtSifra_Barcode1.Text = txtSifraBarcode.Text
                txtNaziv1.Text = txtNazivArtikla.Text

                'DODATNO
                dt = SelectResult("Select * from Artikli_Dodatno where IDArtikla=" & IDArtikla, Nothing, True)
                If dt.Rows.Count > 0 Then
                    cboProizvodjac.SelectedValue = dt.Rows(0).Item("ProizvodjacID")
                    cboZemljaPodrijetla.SelectedValue = dt.Rows(0).Item("ZemljaPodrijetlaID")
                    cboUvoznik.SelectedValue = dt.Rows(0).Item("UvoznikID")
                    cboFinTroskovi.SelectedValue = dt.Rows(0).Item("id_fintrosak")
                    If dt.Rows(0).Item("IdeNaVagu") = True Then
                        rbNaVaguDA.Checked = True
                    Else
                        rbNaVaguNE.Checked = True
                    End If
                    ' The scale code and direct-key fields can only be edited when the article
                    ' goes on the scale.
                    If rbNaVaguDA.Checked = True Then
                        nudSifraNaVagi.Enabled = True
                        nudDirTipka.Enabled = True
                    Else
                        nudSifraNaVagi.Enabled = False
                        nudDirTipka.Enabled = False
                    End If
                    ' String concatenation turns the value into text before it is converted to a
                    ' number. For example, 123 becomes "0123" and then 123, while a null value
                    ' becomes "0" and then 0.
                    nudSifraNaVagi.Value = 0 & dt.Rows(0).Item("SifraNaVagi")
                    nudDirTipka.Value = 0 & dt.Rows(0).Item("DirTipkaVaga")
                    If dt.Rows(0).Item("Hotel") = True Then
                        chkHotel.Checked = True
                    Else
                        chkHotel.Checked = False
                    End If
                    If dt.Rows(0).Item("DozvoljenPopustHAK") = True Then
                        chkDozvoljenHAKPopust.Checked = True
                    Else
                        chkDozvoljenHAKPopust.Checked = False
                    End If

                    ' Manual price entry applies only to kind 1 (rbUsluga). For any other kind the
                    ' box is forced off and locked, whatever the stored flag says.
                    If vrstaArtikla <> 1 Then
                        chkDozvoljenUnosCijeneUsluga.Checked = False
                        chkDozvoljenUnosCijeneUsluga.Enabled = False
                    Else
                        chkDozvoljenUnosCijeneUsluga.Enabled = True
                        If dt.Rows(0).Item("DozvoljenUnosCijeneUsluga") = True Then
                            chkDozvoljenUnosCijeneUsluga.Checked = True
                        Else
                            chkDozvoljenUnosCijeneUsluga.Checked = False
                        End If
                    End If


                    cboSastav.SelectedValue = dt.Rows(0).Item("SastavID")
                    txtNapomenaPlacanje.Text = dt.Rows(0).Item("NapomenaPlacanje")
                    txtNapomenaPlacanje2.Text = dt.Rows(0).Item("NapomenaPlacanje2")

                    If dt.Rows(0).Item("PlaviDizel") = True Then
                        chkPlaviDizel.Checked = True
                    Else
                        chkPlaviDizel.Checked = False
                    End If

                    If dt.Rows(0).Item("LozUlje") = True Then
                        chkLozUlje.Checked = True
                    Else
                        chkLozUlje.Checked = False
                    End If
                    'OtvoreniArtikli- ova se stavka tikira kada se definira artikl koji unosi vrijednost pri prodajnoj transakciji.
                    If dt.Rows(0).Item("OtvoreniOpis") = True Then
                        chkOtvoreniOpis.Checked = True
                    Else
                        chkOtvoreniOpis.Checked = False
                    End If
                    'OpasnaTvar- ova se stavka tikira kada se definira artikl koji sadrži opasnu tvar.
                    If dt.Rows(0).Item("OpasnaTvar") = True Then
                        cbOpasnaTvar.Checked = True
                    Else
                        cbOpasnaTvar.Checked = False
                    End If
                    ' dt holds the Artikli_Dodatno row at this point, so this reads that table's
                    ' Ambalaza column, not the one shown in nudAmbalaza. It is checked only when
                    ' the value equals 1.
                    chkAmbalaza.Checked = IIf(dt.Rows(0).Item("Ambalaza") = 1, True, False)

                Else
                    ' The long literal 0L is used for the ID-valued combos, and a plain 0 for
                    ' cboFinTroskovi.
                    cboProizvodjac.SelectedValue = 0L
                    cboZemljaPodrijetla.SelectedValue = 0L
                    cboUvoznik.SelectedValue = 0L
                    cboFinTroskovi.SelectedValue = 0
                    rbNaVaguNE.Checked = True
                    nudSifraNaVagi.Enabled = False
                    nudDirTipka.Enabled = False
                    chkHotel.Checked = False
                    chkDozvoljenHAKPopust.Checked = False
                    If vrstaArtikla <> 1 Then
                        chkDozvoljenUnosCijeneUsluga.Checked = False
                        chkDozvoljenUnosCijeneUsluga.Enabled = False
                    Else
                        chkDozvoljenUnosCijeneUsluga.Checked = False
                        chkDozvoljenUnosCijeneUsluga.Enabled = True
                    End If
                    cboSastav.SelectedValue = 0L
                    txtNapomenaPlacanje.Clear()
                    txtNapomenaPlacanje2.Clear()
                    chkPlaviDizel.Checked = False
                    chkLozUlje.Checked = False
                    chkOtvoreniOpis.Checked = False
                    cbOpasnaTvar.Checked = False
                    chkAmbalaza.Checked = False
                End If
            End If
            NapuniMapiranje()
            dt = Nothing
            UcitajIdentifikatore(IDArtikla)

            'STABILIZIRANE AKO IMAMO OTVOREN POPIS SA ARTIKLIMA (u dgArtikli)
            If dgArtikli.Rows.Count > 0 Then
                If dgArtikli.SelectedRows.Count = 0 OrElse dgArtikli.SelectedRows(0).Cells("ID").Value <> IDArtikla Then
                    For i As Integer = 0 To dgArtikli.RowCount - 1
                        If dgArtikli.Rows(i).Cells("ID").Value = IDArtikla Then
                            dgArtikli.Rows(i).Selected = True
                            dgArtikli.FirstDisplayedScrollingRowIndex = i
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Shows one generic error with the exception text. Controls filled before the failure
            ' keep their new values.
            XtraMessageBox.Show(ml_string(3444, "GREŠKA PRI PRIKAZU ARTIKLA !") & vbNewLine & vbNewLine & ex.Message, ml_string(3445, "PRIKAZ ARTIKLA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Resets the detail controls to the defaults of a new article: active, kind Roba (rbRoba),
    ''' Orderman yes, not on the scale, no images. The combo boxes, the barcode boxes, chkSlike and
    ''' cbOpasnaTvar are not reset here; PrikaziArtikl sets those when it finds a row.
    ''' </summary>
    Public Sub Prazni()
        nudIDArtikla.Value = 0
        nudAmbalaza.Value = 0
        nudKalo.Value = 0
        dgEAN.DataSource = Nothing
        txtEAN.Text = Nothing
        txtNazivArtikla.Text = Nothing
        txtStraniNaziv.Text = Nothing
        txtNazivKasa.Text = Nothing
        nudIDArtiklaVanjski.Value = 0
        nudIDOdjelaVanjski.Value = 0
        chkUskladjenje.Checked = False
        chkHotel.Checked = False
        chkDozvoljenHAKPopust.Checked = False
        ' The enable block below uses the same rule as PrikaziArtikl, so the scale fields follow
        ' the state of the radio pair.
        rbNaVaguNE.Checked = True
        If rbNaVaguDA.Checked = True Then
            nudSifraNaVagi.Enabled = True
            nudDirTipka.Enabled = True
        Else
            nudSifraNaVagi.Enabled = False
            nudDirTipka.Enabled = False
        End If
        nudSifraNaVagi.Value = 0
        nudDirTipka.Value = 0
        chkDozvoljenUnosCijeneUsluga.Checked = False
        txtNapomenaPlacanje.Clear()
        txtNapomenaPlacanje2.Clear()
        txtSifra.Clear()
        chkPlaviDizel.Checked = False
        chkLozUlje.Checked = False
        chkOtvoreniOpis.Checked = False
        rbOmanDa.Checked = True
        picKasa.Image = Nothing
        pic2ndDisplay.Image = Nothing
        chkObavezanKupac.Checked = False
        txtVanjskiID.Clear()
        chkMiniBar.Checked = False
        chkAmbalaza.Checked = False
        chkPrepaid.Checked = False
        chkBON.Checked = False
        chkPOVRAT.Checked = False
        rbAktivanDA.Checked = True
        rbRoba.Checked = True
    End Sub

    ''' <summary>
    ''' Binds the units of measure and selects the first one as the default. An empty table leaves
    ''' the combo empty and asks the user to enter units first.
    ''' </summary>
    Public Sub PuniJMJ()
        cboJMJ.DataSource = SelectResult("Select * from JMJ", Nothing, True)
        cboJMJ.DisplayMember = "NazivJMJ"
        cboJMJ.ValueMember = "IDJMJ"
        ' Items.Count reflects the bound table, so this checks whether the JMJ query returned any
        ' rows.
        If cboJMJ.Items.Count > 0 Then
            cboJMJ.SelectedIndex = 0
        Else
            XtraMessageBox.Show(ml_string(3377, "Unesite jedinične mjere!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Binds the departments for editing, then binds a second list used for filtering that has an
    ''' extra "all departments" entry.
    ''' </summary>
    Public Sub PuniOdjele()
        cboOdjel.DataSource = SelectResult("Select * from Odjeli order by ID", Nothing, True)
        cboOdjel.DisplayMember = "Naziv"
        cboOdjel.ValueMember = "ID"
        If cboOdjel.Items.Count > 0 Then
            cboOdjel.SelectedIndex = 0
        Else
            XtraMessageBox.Show(ml_string(3446, "Unesite odjele!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' With no departments, the filter combo is not bound at all.
            Exit Sub
        End If

        ' The pseudo row with ID -1 is produced once per Odjeli row, but UNION removes the
        ' duplicates, so it appears once. Sorting by ID puts it ahead of any department with a
        ' higher ID, so index 0 selects "all departments".
        cboOdjeliSort.DataSource = SelectResult("Select -1 as ID, '_SVI ODJELI' AS Naziv from Odjeli union Select ID, Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeliSort.DisplayMember = "Naziv"
        cboOdjeliSort.ValueMember = "ID"
        If cboOdjeliSort.Items.Count > 0 Then
            cboOdjeliSort.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' New articles can only be created on the main database. Every other database stops here with
    ''' a message.
    ''' </summary>
    Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        lblIDArtikla.Text = ""
        ' The "Aplikacija" setting is read from the registry and defaults to "1". Only "0" or "2"
        ' enable saving and show the template choice; any other value prepares the form with
        ' saving disabled.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Or GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
            btnSpremi.Enabled = True
            btnBrisi.Enabled = False
            txtSifraBarcode.Text = Nothing
            txtSifra_Barcode1.Text = Nothing
            txtNaziv1.Text = Nothing
            ' Calling PrikaziArtikl with 0 clears and reloads the form without an article. It has
            ' to run before the temporary code is written, because it also writes txtSifraBarcode.
            PrikaziArtikl(0)
            UcitajIdentifikatore(0)
            'SQL SERVER AUTOINCREMENT
            Try
                Dim dt1 As DataTable
                dt1 = Nothing
                'Uzimam zadnju sifru +1 i stavljam ju kao EAN obzirom da je kod unosa novog artikla kod obvezno unosenje EAN-a i ne moze proci da je on prazan
                dt1 = SelectResult("SELECT isnull(IDENT_CURRENT('artikli'),0)+1 as ID", Nothing, True)
                If dt1.Rows.Count > 0 Then
                    'SASTAVLJAM PRIVREMENU SIFRU KOJA ĆE BITI JEDINSTVENA
                    txtSifraBarcode.Text = "x" & dt1.Rows(0).Item("ID").ToString
                End If
            Catch ex As Exception

            End Try
            ' Selecting the whole temporary code lets the user replace it by typing the real code.
            ' If the identity query failed, the box is empty; for example, a current identity of
            ' 1500 gives "x1501".
            txtSifraBarcode.Select(0, Len(txtSifraBarcode.Text))
            txtSifraBarcode.Focus()

            ' The template picker is shown only when master data for other countries is being
            ' updated.
            If mAzurirajMaticneDrugeDrzave = True Then
                cboTemplate.Visible = True
                lbltemplate.Visible = True
            Else
                cboTemplate.Visible = False
                lbltemplate.Visible = False
            End If
        Else
            ' This branch blanks the form and proposes the same temporary code, but leaves saving
            ' and deleting disabled and does not touch the template picker.
            btnSpremi.Enabled = False
            btnBrisi.Enabled = False
            txtSifraBarcode.Text = Nothing
            txtSifra_Barcode1.Text = Nothing
            txtNaziv1.Text = Nothing
            PrikaziArtikl(0)
            'SQL SERVER AUTOINCREMENT
            Try
                Dim dt1 As DataTable
                dt1 = Nothing
                'Uzimam zadnju sifru +1 i stavljam ju kao EAN obzirom da je kod unosa novog artikla kod obvezno unosenje EAN-a i ne moze proci da je on prazan
                dt1 = SelectResult("SELECT isnull(IDENT_CURRENT('artikli'),0)+1 as ID", Nothing, True)
                If dt1.Rows.Count > 0 Then
                    'SASTAVLJAM PRIVREMENU SIFRU KOJA ĆE BITI JEDINSTVENA
                    txtSifraBarcode.Text = "x" & dt1.Rows(0).Item("ID").ToString
                End If
            Catch ex As Exception
            End Try

            txtSifraBarcode.Select(0, Len(txtSifraBarcode.Text))
            txtSifraBarcode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets a scanned or typed code replace the previous search.
    ''' </summary>
    Private Sub txtTraziSifraBarcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTraziSifraBarcode.GotFocus
        txtTraziSifraBarcode.Select(0, Len(txtTraziSifraBarcode.Text))
    End Sub

    ''' <summary>
    ''' Enter looks up the typed code in the EAN table and opens the matching article. If nothing
    ''' matches, the current form stays as it is.
    ''' </summary>
    Private Sub txtTraziSifraBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTraziSifraBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim dt As DataTable
            Dim IDArtikla As Int64
            ' Single quotes are doubled so that a code such as 12'3 is matched literally as
            ' '12''3' inside the SQL text.
            dt = SelectResult("SELECT * FROM EAN WHERE EAN='" & Replace(txtTraziSifraBarcode.Text, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count = 0 Then
                Poruka(MLString.ml_string(3447, "NEPOSTOJEĆI TRGOVAČKI ARTIKL !"))
                Exit Sub
            Else
                ' If several EAN rows carry the same code, the first row returned decides which
                ' article opens.
                IDArtikla = dt.Rows(0).Item("IDArtikla")
            End If
            dt = Nothing
            PrikaziArtikl(IDArtikla)
        End If
    End Sub

    ''' <summary>
    ''' Only the button that became checked acts, so each toggle swaps the active and inactive icons
    ''' exactly once.
    ''' </summary>
    Private Sub rbAktivanDA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivanDA.CheckedChanged
        If rbAktivanDA.Checked Then
            picAktivan.Visible = True
            picNeaktivan.Visible = False
        End If
    End Sub

    Private Sub rbAktivanNE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivanNE.CheckedChanged
        If rbAktivanNE.Checked Then
            picAktivan.Visible = False
            picNeaktivan.Visible = True
        End If
    End Sub


    Private Sub txtNazivArtikla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.GotFocus
        txtNazivArtikla.Select(0, Len(txtNazivArtikla.Text))
    End Sub

    ''' <summary>
    ''' Enter moves focus on by simulating Tab. F2 copies the full name into the till name box.
    ''' </summary>
    Private Sub txtNazivArtikla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivArtikla.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        ElseIf e.KeyCode = Keys.F2 Then
            txtNazivKasa.Text = txtNazivArtikla.Text
        End If
    End Sub

    Private Sub txtNazivArtikla_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.LostFocus

    End Sub
    Private Sub txtNazivArtikla_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.TextChanged

    End Sub

    ''' <summary>
    ''' Selects the whole till name on focus so it can be overwritten in one go.
    ''' </summary>
    Private Sub txtNazivKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivKasa.GotFocus
        txtNazivKasa.Select(0, Len(txtNazivKasa.Text))
    End Sub

    ''' <summary>
    ''' Enter moves focus on by simulating a Tab key press.
    ''' </summary>
    Private Sub txtNazivKasa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivKasa.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNazivKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivKasa.LostFocus
    End Sub
End Class
