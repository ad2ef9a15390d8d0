' Shows one row from ARTIKLI in the form's editors when the grid dgvArtikliUgo is clicked, and
' saves a picture file for an article. The click handler calls prikaz, which reads the registry
' setting to decide whether the edit buttons are enabled and then calls PrikaziArtikl with the
' selected row's ID. PrikaziArtikl refuses any Vrsta outside the allowed set, and otherwise fills
' the editors from ARTIKLI, Artikli_Dodatno, EAN, the images table and the Kalo tables, in that
' order. SpremanjeSlike writes picture bytes read from a file path shown in a label, using
' mTransaction, so a transaction must already be open on myConnection before it is called.
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Windows.Forms.ComboBox
Imports System.Drawing.Image
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every click reloads the article from the database, even when the same row is clicked again.
    ''' </summary>
    Sub dgvArtikliUgo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikliUgo.Click
        prikaz()
    End Sub

    ''' <summary>
    ''' Any exception here is swallowed, for example when the grid has rows but none is selected and
    ''' SelectedRows(0) throws, so the click then does nothing.
    ''' </summary>
    Sub prikaz()
        Try

            If dgvArtikliUgo.Rows.Count = 0 Then Exit Sub
            TabControl1.SelectedIndex = 0
            ' GetSetting reads the VB registry section Bratenex/OM/Aplikacija and returns "1" when
            ' the key is missing. So by default the article is shown read-only, with Delete, Save
            ' and New disabled. Any other stored value enables them.
            If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
                PrikaziArtikl(dgvArtikliUgo.SelectedRows(0).Cells("ID").Value)
                btnBrisi.Enabled = False
                btnSpremi.Enabled = False
                btnNoviUnos.Enabled = False
            Else
                PrikaziArtikl(dgvArtikliUgo.SelectedRows(0).Cells("ID").Value)
                btnSpremi.Enabled = True
                btnBrisi.Enabled = True
                btnNoviUnos.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills every editor on the form for one article ID. It relies on SelectResult returning a
    ''' DataTable and on myConnection being open for the direct picture queries. Any error not
    ''' caught locally goes to the final handler, which shows a message and leaves the fields filled
    ''' so far in place.
    ''' </summary>
    Sub PrikaziArtikl(ByVal IDArtikla As Long)
        Dim MyTabliceArt As DataTable = New DataTable
        Try
            nudIDArtikla.Value = IDArtikla
            ' IDArtikla is a Long, so putting it straight into the SQL text can only give a
            ' number.
            MyTabliceArt = SelectResult("SELECT * FROM ARTIKLI WHERE ID=" & IDArtikla, , True)
            If MyTabliceArt.Rows.Count <> 0 Then
                Dim vrstaartikla As Integer
                vrstaartikla = MyTabliceArt.Rows(0).Item("Vrsta")
                ' myVrstaArtikla is set before the type check, so a rejected article still leaves
                ' its Vrsta in this field.
                myVrstaArtikla = vrstaartikla
                ' Only Vrsta 0 to 5, 11 and 22 are shown here. Any other value, for example 7,
                ' shows a message naming the article, selects the barcode text for a new entry and
                ' resets the ID to 0, without clearing the other editors.
                If MyTabliceArt.Rows(0).Item("Vrsta") <> 0 And MyTabliceArt.Rows(0).Item("Vrsta") <> 1 And MyTabliceArt.Rows(0).Item("Vrsta") <> 2 And MyTabliceArt.Rows(0).Item("Vrsta") <> 3 And MyTabliceArt.Rows(0).Item("Vrsta") <> 4 And MyTabliceArt.Rows(0).Item("Vrsta") <> 5 And MyTabliceArt.Rows(0).Item("Vrsta") <> 11 And MyTabliceArt.Rows(0).Item("Vrsta") <> 22 Then

                    XtraMessageBox.Show(ml_string(3479, "Šifra ili barkod koji ste upisali pripadaju trgovačkom artiklu ") & vbNewLine & vbNewLine & MyTabliceArt.Rows(0).Item("Naziv") & "." & vbNewLine & vbNewLine & ml_string(3480, "Za pregled trgovačkih artikala koristite modul") & vbNewLine & vbNewLine & ml_string(3481, "MATIČNI PODACI, ARTIKLI TRGOVAČKI."), ml_string(915, "Ugostiteljski artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    MyTabliceArt = Nothing
                    txtSifraBarcode.SelectAll()
                    txtSifraBarcode.Focus()
                    nudIDArtikla.Value = 0
                    Exit Sub
                End If
            End If
            ' With no matching row, Prazni2 clears the form and the method ends. Otherwise Prazni
            ' clears it first, and then the ID is written again.
            If MyTabliceArt.Rows.Count = 0 Then
                Prazni2()
                Exit Sub
            Else
                Prazni()
                nudIDArtikla.Value = IDArtikla
            End If
            If MyTabliceArt.Rows(0).Item("Hrana") = True Then rbHrana.Checked = True Else rbPice.Checked = True
            ' Prefixing "" turns a DBNull into an empty string. Columns assigned without it, such
            ' as OpisJela, PCode and VanjskiID, must not be NULL, or the cast throws and the outer
            ' handler stops the fill at that point.
            txtNazivArtikla.Text = "" & MyTabliceArt.Rows(0).Item("Naziv")
            txtNazivKasa.Text = "" & MyTabliceArt.Rows(0).Item("NazivKasa")
            txtStraniNaziv.Text = "" & MyTabliceArt.Rows(0).Item("StraniNaziv")
            cboJMJ.SelectedValue = MyTabliceArt.Rows(0).Item("JMJ")
            cboJMJDodatno.SelectedValue = MyTabliceArt.Rows(0).Item("JMJDodatno")
            txtOpisJela.Text = MyTabliceArt.Rows(0).Item("OpisJela")
            cboOdjel.SelectedValue = MyTabliceArt.Rows(0).Item("Odjel")
            cboPorez.SelectedValue = MyTabliceArt.Rows(0).Item("Porez")
            cboPorez2.SelectedValue = MyTabliceArt.Rows(0).Item("Porez2")
            If MyTabliceArt.Rows(0).Item("PPDa") = True Then rbPPDa.Checked = True Else rbPPNe.Checked = True
            cboPP.SelectedValue = MyTabliceArt.Rows(0).Item("PP")
            nudRokUpotrebe.Value = MyTabliceArt.Rows(0).Item("RokUpotrebe")
            nudKalo.Value = MyTabliceArt.Rows(0).Item("Kalo")
            nudPrinter.Value = MyTabliceArt.Rows(0).Item("Printer")
            chkUskladjenje.Checked = MyTabliceArt.Rows(0).Item("Uskladjenje")
            nudIDArtiklaVanjski.Value = MyTabliceArt.Rows(0).Item("IDArtiklaVanjski")
            nudIDOdjelaVanjski.Value = MyTabliceArt.Rows(0).Item("IDOdjelVanjski")
            nudKoefJMJDodatno.Value = MyTabliceArt.Rows(0).Item("KoefJMJDodatno")
            If MyTabliceArt.Rows(0).Item("PredefPoruka") = True Then chkArtiklKaoPoruka.Checked = True Else chkArtiklKaoPoruka.Checked = False
            txtRadarPCode.Text = MyTabliceArt.Rows(0).Item("PCode")
            If MyTabliceArt.Rows(0).Item("ObavezanKupac") = True Then chkObavezanKupac.Checked = True Else chkObavezanKupac.Checked = False
            txtVanjskiID.Text = MyTabliceArt.Rows(0).Item("VanjskiID")
            If MyTabliceArt.Rows(0).Item("MiniBar") = True Then chkMiniBar.Checked = True Else chkMiniBar.Checked = False


            If MyTabliceArt.Rows(0).Item("MalaPorcija") = True Then chkMalaPorcija.Checked = True Else chkMalaPorcija.Checked = False
            nudMalaPorcijaMPCUdio.Value = MyTabliceArt.Rows(0).Item("MalaPorcija_MPC_Udio")

            If MyTabliceArt.Rows(0).Item("Prepaid") = True Then chkPrepaid.Checked = True Else chkPrepaid.Checked = False
            If MyTabliceArt.Rows(0).Item("ArtikliBON") = True Then chkBon.Checked = True Else chkBon.Checked = False
            If MyTabliceArt.Rows(0).Item("ArtikliPOVRAT") = True Then chkPovrat.Checked = True Else chkPovrat.Checked = False
            If MyTabliceArt.Rows(0).Item("IspisBonova") = True Then chkIspisBonova.Checked = True Else chkIspisBonova.Checked = False
            txtIspisBonova.Text = "" & MyTabliceArt.Rows(0).Item("TekstIspisBonova")
            ' This single-line If/Else If chain checks exactly one radio button for each allowed
            ' Vrsta. The check above has already excluded every other value.
            If MyTabliceArt.Rows(0).Item("Vrsta") = 0 Then rbProdajni.Checked = True Else If MyTabliceArt.Rows(0).Item("Vrsta") = 1 Then rbUsluga.Checked = True Else If MyTabliceArt.Rows(0).Item("Vrsta") = 2 Then rbSastojak.Checked = True Else If MyTabliceArt.Rows(0).Item("Vrsta") = 3 Then rbProizSastojak.Checked = True Else If MyTabliceArt.Rows(0).Item("Vrsta") = 4 Then rbMenuArtikl.Checked = True Else If MyTabliceArt.Rows(0).Item("Vrsta") = 5 Then rbTrosak.Checked = True Else If MyTabliceArt.Rows(0).Item("Vrsta") = 11 Then rbUslugaHotel.Checked = True Else If MyTabliceArt.Rows(0).Item("Vrsta") = 22 Then rbProdajniBIH.Checked = True
            If MyTabliceArt.Rows(0).Item("Aktivan") = True Then rbAktivanDA.Checked = True Else rbAktivanNE.Checked = True
            nudOpcija1.Value = MyTabliceArt.Rows(0).Item("Opcija1")
            nudOpcija2.Value = MyTabliceArt.Rows(0).Item("Opcija2")
            nudOpcija3.Value = MyTabliceArt.Rows(0).Item("Opcija3")
            nudOpcija4.Value = MyTabliceArt.Rows(0).Item("Opcija4")
            nudOpcija5.Value = MyTabliceArt.Rows(0).Item("Opcija5")
            chkObvezneOpcije.Checked = MyTabliceArt.Rows(0).Item("ObvezneOpcije")
            cboIdent1.SelectedValue = MyTabliceArt.Rows(0).Item("Iden1")
            cboIdent2.SelectedValue = MyTabliceArt.Rows(0).Item("Iden2")
            cboIdent3.SelectedValue = MyTabliceArt.Rows(0).Item("Iden3")
            cboIdent4.SelectedValue = MyTabliceArt.Rows(0).Item("Iden4")
            cboIdent5.SelectedValue = MyTabliceArt.Rows(0).Item("Iden5")
            ' Skladistenje is used as a list position, not a value, so it must lie within
            ' cboSkladistenje's item count, or the assignment throws.
            cboSkladistenje.SelectedIndex = MyTabliceArt.Rows(0).Item("Skladistenje")
            chkSlike.Checked = MyTabliceArt.Rows(0).Item("Slika")
            ' The picture is read with a separate query on myConnection. If ExecuteScalar returns
            ' nothing or DBNull, the cast to Byte() fails, the inner Catch swallows it and picKasa
            ' stays empty.
            If MyTabliceArt.Rows(0).Item("Slika") = True Then
                chkSlike.Checked = True
                btnSlike.Visible = True

                picKasa.Image = Nothing
                Dim cmdPicture As New SqlCommand("select Picture from Artikli where ID= " & IDArtikla, myConnection)
                Try
                    Dim memStream As MemoryStream = New MemoryStream(CType(cmdPicture.ExecuteScalar(), Byte()))
                    picKasa.Image = Image.FromStream(memStream)
                Catch ex As Exception
                End Try
            Else
                chkSlike.Checked = False
                btnSlike.Visible = False
                picKasa.Image = Nothing
            End If

            ' The bez_slike resource is shown until an images row with mjesto_primjene=3 for this
            ' ID loads. That is the same place that SpremanjeSlike writes the second-display
            ' picture to, and any read or decode failure leaves the placeholder.
            pic2ndDisplay.Image = My.Resources.bez_slike
            Dim cmdPicture2DisplayKomElse As New SqlCommand("select image from images where mjesto_primjene=3 and id_primjene= " & IDArtikla, myConnection)
            Try
                Dim memStream As MemoryStream = New MemoryStream(CType(cmdPicture2DisplayKomElse.ExecuteScalar(), Byte()))
                pic2ndDisplay.Image = Image.FromStream(memStream)
            Catch ex As Exception
            End Try

            If MyTabliceArt.Rows(0).Item("Orderman") = True Then rbOmanDa.Checked = True Else rbOmanNe.Checked = True

            ' MyTabliceArt is reused for the optional Artikli_Dodatno row. Every field read below
            ' assumes this row exists.
            MyTabliceArt = SelectResult("Select * from Artikli_Dodatno where IDArtikla=" & IDArtikla, , True)
            If MyTabliceArt.Rows.Count > 0 Then
                cboProizvodjac.SelectedValue = MyTabliceArt.Rows(0).Item("ProizvodjacID")
                cboUvoznik.SelectedValue = MyTabliceArt.Rows(0).Item("UvoznikID")
                cboZemljaPodrijetla.SelectedValue = MyTabliceArt.Rows(0).Item("ZemljaPodrijetlaID")
                cboFinTroskovi.SelectedValue = MyTabliceArt.Rows(0).Item("id_fintrosak")
                If MyTabliceArt.Rows(0).Item("Hotel") = True Then chkHotel.Checked = True Else chkHotel.Checked = False
                If MyTabliceArt.Rows(0).Item("UnosMase") = True Then chkDozvoljenUnosMase.Checked = True Else chkDozvoljenUnosMase.Checked = False
                If MyTabliceArt.Rows(0).Item("DnevnaPonuda") = True Then chkDnevnaPonuda.Checked = True Else chkDnevnaPonuda.Checked = False
                If MyTabliceArt.Rows(0).Item("DozvoljenPopustHAK") = True Then chkDozvoljenHAKPopust.Checked = True Else chkDozvoljenHAKPopust.Checked = False
                If MyTabliceArt.Rows(0).Item("DozvoljenPopust") = True Then chkDozvoljenPopust.Checked = True Else chkDozvoljenPopust.Checked = False
                ' PolaPola is compared with 1 rather than True, so the column is treated as a
                ' number, and any value other than 1 clears the box.
                If MyTabliceArt.Rows(0).Item("PolaPola") = 1 Then chkPolaPola.Checked = True Else chkPolaPola.Checked = False
                If MyTabliceArt.Rows(0).Item("OtvoreniOpis") = True Then chkOtvoreniOpis.Checked = True Else chkOtvoreniOpis.Checked = False

                chk_obavezna_registracija_medija.Checked = MyTabliceArt.Rows(0).Item("obavezna_registracija_medija")
                nud_gantner_id_artikla_prekoracenja.Value = MyTabliceArt.Rows(0).Item("gantner_id_prekoracenja")

                nud_gantner_id.Value = MyTabliceArt.Rows(0).Item("gantner_id")
                chk_gantner_postpaid.Checked = MyTabliceArt.Rows(0).Item("gantner_postpaid")
                gantner_min_kol.Value = MyTabliceArt.Rows(0).Item("gantner_min_kol")
                gantner_max_kol.Value = MyTabliceArt.Rows(0).Item("gantner_max_kol")

                nudIDArtiklaZaZalihu.Value = MyTabliceArt.Rows(0).Item("IDArtiklaZaliha")
                nudMultiplikatorKolicine.Value = MyTabliceArt.Rows(0).Item("multiplikator_kolicine")
                chk_dozvoljena_pansionska_prehrana.Checked = MyTabliceArt.Rows(0).Item("dozvoljena_pansionska_prehrana")
                Dim dt_imeArtiklaPodlogeZalihe As DataTable
                ' Looks up the name of the article that IDArtiklaZaliha points to. An ID of 0, or
                ' one with no ARTIKLI row, gives no rows, and the label is blank.
                dt_imeArtiklaPodlogeZalihe = SelectResult("Select Naziv from artikli where ID=" & nudIDArtiklaZaZalihu.Value, , True)
                If dt_imeArtiklaPodlogeZalihe.Rows.Count = 0 Then
                    lblArtiklZaZalihu.Text = ""

                Else
                    lblArtiklZaZalihu.Text = dt_imeArtiklaPodlogeZalihe.Rows(0).Item("Naziv")
                End If

            Else
                ' These are the defaults when no Artikli_Dodatno row exists. All flags are off
                ' except DozvoljenPopust, which defaults to allowed. The gantner fields and
                ' obavezna_registracija_medija are not set in this branch.
                cboProizvodjac.SelectedValue = 0L
                cboUvoznik.SelectedValue = 0L
                cboZemljaPodrijetla.SelectedValue = 0L
                cboFinTroskovi.SelectedValue = 0
                chkHotel.Checked = False
                chkDozvoljenUnosMase.Checked = False
                chkDnevnaPonuda.Checked = False
                chkDozvoljenHAKPopust.Checked = False
                chkDozvoljenPopust.Checked = True
                chkPolaPola.Checked = False
                chkOtvoreniOpis.Checked = False
                nudIDArtiklaZaZalihu.Value = 0
                lblArtiklZaZalihu.Text = ""
                nudMultiplikatorKolicine.Value = 0
                chk_dozvoljena_pansionska_prehrana.Checked = False

            End If
            ' The EAN rows are bound to dgEAN. The code scans the grid rows for the first one with
            ' GlavniEAN set and shows its EAN in txtSifraBarcode. If no row is flagged, myMainEan
            ' stays Nothing and the box is empty.
            MyTabliceArt = SelectResult("Select * from EAN where IDArtikla=" & IDArtikla, , True)
            If MyTabliceArt.Rows.Count > 0 Then
                dgEAN.DataSource = MyTabliceArt
                If dgEAN.RowCount > 0 Then
                    Dim myMainEan As String = Nothing
                    For j As Integer = 0 To dgEAN.RowCount - 1
                        If dgEAN.Rows.Item(j).Cells("GlavniEAN").Value = True Then
                            myMainEan = dgEAN.Rows.Item(j).Cells("EAN").Value
                            Exit For
                        End If
                    Next
                    txtSifraBarcode.Text = myMainEan

                Else
                    txtSifraBarcode.Text = Nothing
                End If

            Else
                txtSifraBarcode.Text = Nothing
            End If
            NapuniMapiranje()
            Dim myRow(2) As Object

            Dim dtKalo As DataTable
            ' The LEFT JOIN lists every Kalo_Vrste kind and uses isnull to put 0 where the article
            ' has no Kalo_Artikli row. For example, with three kinds and a 2.5 percentage stored
            ' for one of them, the grid gets 2.50, 0.00 and 0.00.
            dtKalo = SelectResult("select Kalo_Vrste.IDKala, Kalo_Vrste.NazivKala,isnull(Art.Postotak,0) Postotak from Kalo_Vrste LEFT JOIN (select Kalo_Artikli.IDArtikla, Kalo_Artikli.IDKala, Kalo_Artikli.Postotak from Kalo_Artikli where KAlo_Artikli.IDArtikla=" & nudIDArtikla.Value & ") Art on kalo_vrste.idKala=Art.IDKala", , True)
            ' The grid is filled by hand rather than bound, so it is cleared first to drop the
            ' previous article's rows.
            dgvKalo.Rows.Clear()
            For i As Integer = 0 To dtKalo.Rows.Count - 1
                myRow(0) = dtKalo.Rows(i).Item("IDKala")
                myRow(1) = dtKalo.Rows(i).Item("NazivKala")
                ' The format "#,##0.00" gives two decimals and a thousands separator, using the
                ' current culture's symbols; 1234.5 becomes 1,234.50 under an English culture.
                myRow(2) = Microsoft.VisualBasic.Format(dtKalo.Rows(i).Item("Postotak"), "#,##0.00")
                dgvKalo.Rows.Add(myRow)
            Next
            MyTabliceArt = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3482, "Greška pri prikazu artikla !") & vbNewLine & ex.Message, ml_string(3483, "Prikaz artikla"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a picture file to the database, inside mTransaction, for article IDArtikla. When
    ''' m2ndDisplay is False and chkSlike is unchecked, nothing is written. File.ReadAllBytes
    ''' errors, such as a missing path, are not caught here and go to the caller.
    ''' </summary>
    Sub SpremanjeSlike(ByVal IDArtikla As Int32, ByVal m2ndDisplay As Boolean)

        Dim cmdText As String = ""
        Dim ImgBuffer As Byte() = Nothing
        Dim parameterImageData As New SqlParameter("@ImageData", SqlDbType.Image)
        If Not m2ndDisplay Then
            If chkSlike.Checked Then

                ' This sets the Slika flag and the Picture bytes in one UPDATE, which is why
                ' PrikaziArtikl can trust Slika to mean a stored picture.
                cmdText = "Update Artikli set Slika=1, Picture = @ImageData where ID=" & IDArtikla

                ' lblSlika.Text must hold a full file path. The whole file is read into memory.
                ImgBuffer = File.ReadAllBytes(lblSlika.Text)
            End If
        Else
            cmdText = "Update Artikli set Picture2ndDisplay = @ImageData where ID=" & IDArtikla



            ' The path comes from lblSlika2ndDisplay.Text and is read before the images row is
            ' replaced below.
            ImgBuffer = File.ReadAllBytes(lblSlika2ndDisplay.Text)
        End If

        Dim command As SqlCommand

        ' The images row for this item (place 3) is deleted and inserted again on every save of
        ' the second-display picture, inside mTransaction. This keeps one row per item.
        If m2ndDisplay Then
        Dim cmdDeleteImageArticle = New SqlCommand("delete from images where mjesto_primjene=3 and id_primjene=" & IDArtikla, myConnection, mTransaction)
        cmdDeleteImageArticle.ExecuteNonQuery()
        Dim idNewSlika As Integer
        ' The same command object is reused for the INSERT. scope_identity() returns the identity
        ' created by this INSERT in the same batch, so the SELECT yields the new id_slike for the
        ' UPDATE that follows.
        cmdDeleteImageArticle.CommandText = "insert into images(mjesto_primjene,id_primjene) values (3," & IDArtikla & "); select id_slike from images where id_slike=(scope_identity())"

        idNewSlika = cmdDeleteImageArticle.ExecuteScalar()

        cmdText = "update images set image = @ImageData where id_slike=" & idNewSlika
        End If
        ' An empty command text means there is nothing to save, which is only possible in the
        ' unchecked main-picture case.
        If cmdText = "" Then Exit Sub
        command = New SqlCommand(cmdText, myConnection, mTransaction)
        parameterImageData.Value = ImgBuffer
        command.Parameters.Add(parameterImageData)
        command.CommandText = cmdText
        ' This command carries the @ImageData value as SqlDbType.Image and is the one that runs.
        ' It is bound to mTransaction, so the bytes commit or roll back with the caller's
        ' transaction.
        Dim binaryKomenda As New SqlCommand(cmdText, myConnection, mTransaction)
        parameterImageData.Value = ImgBuffer
        binaryKomenda.Parameters.Add("@ImageData", SqlDbType.Image).Value = ImgBuffer

        Try
            ' A failed UPDATE only shows its message here and is not rethrown, so the caller's
            ' transaction continues as if the picture had been saved.
            binaryKomenda.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
