' Lets the user pick an article (by a typed barcode or through a finder dialog) and a set of
' filters, then shows goods turnover for closed or open receipts. Every selection is kept in
' hidden labels and in nudIDArtikla: lblPLU holds the article ID or a comma list of IDs, lblKasa,
' lblOper, lblOdjel and lblIdent hold the other choices, and lblFilter and lblVrsta hold the
' article-type filter. Each combo handler and each mode radio button calls Provjera. Provjera
' re-enables controls, keeps the department and identifier choices from being active together, and
' rebuilds lblFilter. ObrisiOdabraniArtikl resets the article to "none" whenever another kind of
' filter takes over. btnPrikazi reads this state through ZakljuceniRacuni or NezakljuceniRacuni.
Imports SmartOffice.modSmartOffice

Imports Microsoft.Office.Interop
Partial Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Key code 13 is Enter, so the lookup runs only when the user confirms the field, not on
        ' every keystroke.
        If e.KeyCode = 13 Then
            ' The typed text is saved and written back after chkSviArtikli is unchecked, so
            ' whatever that change triggers cannot leave the barcode box altered.
            Dim mEAN As String = txtEAN.Text
            chkSviArtikli.Checked = False
            txtEAN.Text = mEAN
            ' The result is cleared before the lookup, so a failed lookup leaves lblPLU at "0" and
            ' the name empty.
            lblPLU.Text = "0"
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    Dim dtTable As DataTable
                    ' Apostrophes are doubled so the typed code stays inside the SQL literal; for
                    ' example AB'C becomes 'AB''C'.
                    dtTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'")
                    ' An unknown barcode shows a message and returns. nudIDArtikla keeps its old
                    ' value, but lblPLU is already "0".
                    If dtTable.Rows.Count = 0 Then
                        dtTable = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    ' If several EAN rows match, the first row returned decides the article.
                    nudIDArtikla.Value = dtTable.Rows(0)("IDArtikla")
                    ' PostaviArtikl queries by nudIDArtikla.Value, not by its parameter, so the ID
                    ' must be stored in the control before the call.
                    PostaviArtikl(nudIDArtikla.Value)
                    lblPLU.Text = nudIDArtikla.Value
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try

            Else
                If rbSastojci.Checked Then
                    ' In ingredients mode the finder gets type 2 and the 999 sentinel in every
                    ' other type slot. This matches the filter " Vrsta = 2" that Provjera sets for
                    ' this mode.
                    lblPLU.Text = frmFindPLU1.FindPLU(2, 999, 999, 0, 999, 999, 999, 999, 999, 999, 999)
                ElseIf rbSasProizvodni.Checked Then
                    lblPLU.Text = frmFindPLU1.FindPLU(3, 999, 999, 0, 999, 999, 999, 999, 999, 999, 999)
                Else
                    ' Each type slot starts at the 999 sentinel and takes its type code only when
                    ' its checkbox is ticked. The codes are Prodajni 0, Usluga 1, Proizvodni 3,
                    ' Menu 4, Trosak 5, Trgovacki 9, PET 97, ALFE 99 and STAKLO 98, the same
                    ' mapping Provjera uses.
                    Dim NewVrste1 As Integer = 999
                    Dim NewVrste2 As Integer = 999
                    Dim NewVrste3 As Integer = 999
                    Dim NewVrste4 As Integer = 999
                    Dim NewVrste5 As Integer = 999
                    Dim NewVrste6 As Integer = 999
                    Dim NewVrste97 As Integer = 999
                    Dim NewVrste99 As Integer = 999
                    Dim NewVrste98 As Integer = 999
                    If chkProdajni.Checked = True Then
                        NewVrste1 = 0
                    End If
                    If chkUsluga.Checked = True Then
                        NewVrste2 = 1
                    End If
                    If chkProizvodni.Checked = True Then
                        NewVrste3 = 3
                    End If
                    If chkMenu.Checked = True Then
                        NewVrste4 = 4
                    End If
                    If chkTrosak.Checked = True Then
                        NewVrste5 = 5
                    End If
                    If chkTrgovacki.Checked = True Then
                        NewVrste6 = 9
                    End If
                    If chkAmbPET.Checked = True Then
                        NewVrste97 = 97
                    End If
                    If chkAmbALFE.Checked = True Then
                        NewVrste99 = 99
                    End If
                    If chkAmbSTAKLO.Checked = True Then
                        NewVrste98 = 98
                    End If
                    ' The argument order differs from the declaration order: 0 is fixed in the
                    ' fourth slot, 96 in the ninth, and the STAKLO code comes before the ALFE
                    ' code.
                    lblPLU.Text = frmFindPLU1.FindPLU(NewVrste1, NewVrste2, NewVrste3, 0, NewVrste4, NewVrste5, NewVrste6, NewVrste97, 96, NewVrste98, NewVrste99)
                End If
                Dim NizPLU(0) As String
                ' The finder may return several IDs separated by commas; for example "12,15"
                ' splits into two elements and is treated as a group.
                NizPLU = Split(lblPLU.Text, ",")
                If NizPLU.Count > 1 Then
                    ' For a group, only the caption changes and lblPLU keeps the whole list;
                    ' nudIDArtikla is not updated from it.
                    lblNazivArtikla.Text = ml_string(3390, "GRUPA ARTIKALA")
                    SendKeys.Send(vbTab)
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub
                    End If
                Else
                    ' An empty finder result means nothing was chosen, so the form falls back to
                    ' all articles with ID 0.
                    If lblPLU.Text = "" Then
                        lblPLU.Text = "0"
                        chkSviArtikli.Checked = True
                        nudIDArtikla.Value = 0
                        Exit Sub
                    Else
                        ' A single ID is copied into the numeric control, which is where
                        ' PostaviArtikl reads it from.
                        nudIDArtikla.Value = lblPLU.Text
                    End If

                    ' ID 0 means no article, so no name or barcode is loaded.
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub
                    Else
                        PostaviArtikl(nudIDArtikla.Value)
                    End If

                End If

            End If
        End If


    End Sub
    ''' <summary>
    ''' Fills in the article name and puts its main barcode into txtEAN, using the first barcode if
    ''' none is flagged as main. A missing article row raises an exception inside the Try, which
    ''' ends up as an error message.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)
        Dim dtTable As DataTable
        Try
            dtTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value)
            lblNazivArtikla.Text = dtTable.Rows(0)("Naziv")
            Dim NasaoGlavni As Boolean = False
            Dim dtTableEAN As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value)
            ' Articles without barcodes keep whatever is in txtEAN, and focus is not moved on.
            If dtTableEAN.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To dtTableEAN.Rows.Count - 1
                    ' The loop stops at the first row flagged GlavniEAN, so with two main barcodes
                    ' the earlier row wins.
                    If dtTableEAN.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = dtTableEAN.Rows(i)("EAN")
                        NasaoGlavni = True
                        Exit For
                    Else
                        NasaoGlavni = False
                    End If
                Next
                ' If no row is flagged, the first barcode row is shown instead.
                If Not NasaoGlavni Then
                    txtEAN.Text = dtTableEAN.Rows(0)("EAN")
                End If

                ' A simulated Tab moves focus to the next control once the barcode is shown.
                SendKeys.Send(vbTab)
            End If
            dtTableEAN = Nothing
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub
#Region "Varijable"
    ''' <summary>
    ''' Recomputes which filter controls are usable from the current selections and mode, and writes
    ''' the article-type filter into lblFilter. Any exception is swallowed, so the steps after the
    ''' failing one keep their previous state.
    ''' </summary>
    Private Sub Provjera()
        Try
            ' A combo with no items is disabled so the user cannot open an empty list.
            If cboMT.Items.Count = 0 Then
                cboMT.Enabled = False
            Else : cboMT.Enabled = True
            End If
            If cboKasa.Items.Count = 0 Then
                cboKasa.Enabled = False
            Else : cboKasa.Enabled = True
            End If
            If cboOperater.Items.Count = 0 Then
                cboOperater.Enabled = False
            Else : cboOperater.Enabled = True
            End If

            If cboOdjeli.Items.Count = 0 Then
                cboOdjeli.Enabled = False
            Else : cboOdjeli.Enabled = True
            End If
            If cboIdentifikatori.Items.Count = 0 Then
                cboIdentifikatori.Enabled = False
            Else : cboIdentifikatori.Enabled = True
            End If
            ' With no cost center (value below 1) the register is reset to -1 and "0" and
            ' disabled. The operator stays enabled in both branches.
            If cboMT.SelectedValue < 1 Then
                cboKasa.Enabled = False
                cboKasa.SelectedValue = -1
                lblKasa.Text = "0"
                cboOperater.Enabled = True
                lblOper.Text = "0"
            Else
                cboKasa.Enabled = True
                cboOperater.Enabled = True
            End If

            ' Value -1 means no department, so the identifier combo and the barcode box stay
            ' usable. Choosing a department disables identifiers and clears any article, so the
            ' two filters are never combined.
            If cboOdjeli.SelectedValue = -1 Then
                cboIdentifikatori.Enabled = True
                lblIdent.Text = "0"
                txtEAN.Enabled = True
            Else
                cboIdentifikatori.Enabled = False
                ObrisiOdabraniArtikl()
            End If
            ' The identifier combo treats both -1 and 0 as "none" here, and only then are
            ' departments usable again.
            If cboIdentifikatori.SelectedValue = -1 Or cboIdentifikatori.SelectedValue = 0 Then
                cboOdjeli.Enabled = True
                cboOdjeli.Text = "0"
                txtEAN.Enabled = True
            Else
                cboOdjeli.Enabled = False
                ObrisiOdabraniArtikl()
            End If

            ' Ingredients mode switches the totals captions to purchase wording and zeroes the
            ' totals. It also locks the type checkboxes and fixes the filter to type 2.
            If rbSastojci.Checked Then
                Label6.Text = ml_string(5165, "UKUPNA NABAVA MP:")
                lblUkupnoVPR.Text = ml_string(5166, "UKUPNA NABAVA VP:")
                lblUkupnoOtp.Text = ml_string(5167, "UKUPNA NABAVA OTP:")
                nudUkupno.Value = 0
                nudUkupnoVPR.Value = 0
                nudUkupnoOtp.Value = 0
                nudUkupnoOtpis.Value = 0
                chkProdajni.Enabled = False
                chkUsluga.Enabled = False
                chkProizvodni.Enabled = False
                chkMenu.Enabled = False
                chkTrosak.Enabled = False
                chkTrgovacki.Enabled = False
                chkAmbPET.Enabled = False
                chkAmbALFE.Enabled = False
                chkAmbSTAKLO.Enabled = False
                lblVrsta.Text = "1"
                Dim Filter As String = ""
                Filter = " Vrsta = 2"
                lblFilter.Text = Filter


            ElseIf rbSasProizvodni.Checked Then
                Label6.Text = ml_string(5165, "UKUPNA NABAVA MP:")
                lblUkupnoVPR.Text = ml_string(5166, "UKUPNA NABAVA VP:")
                lblUkupnoOtp.Text = ml_string(5167, "UKUPNA NABAVA OTP:")
                nudUkupno.Value = 0
                nudUkupnoVPR.Value = 0
                nudUkupnoOtp.Value = 0
                nudUkupnoOtpis.Value = 0
                chkProdajni.Enabled = False
                chkUsluga.Enabled = False
                chkProizvodni.Enabled = False
                chkMenu.Enabled = False
                chkTrosak.Enabled = False
                chkTrgovacki.Enabled = False
                chkAmbPET.Enabled = False
                chkAmbALFE.Enabled = False
                chkAmbSTAKLO.Enabled = False
                lblVrsta.Text = "1"
                Dim Filter As String = ""
                Filter = " Vrsta = 3"
                lblFilter.Text = Filter
            ElseIf rbTrgoArtikli.Checked Then
                Label6.Text = ml_string(5168, "UKUPNA PRODAJA MP:")
                lblUkupnoVPR.Text = ml_string(5169, "UKUPNA PRODAJA VP:")
                lblUkupnoOtp.Text = ml_string(5170, "UKUPNA PRODAJA OTP:")
                nudUkupno.Value = 0
                nudUkupnoVPR.Value = 0
                nudUkupnoOtp.Value = 0
                nudUkupnoOtpis.Value = 0
                chkProdajni.Enabled = True
                chkUsluga.Enabled = True
                chkProizvodni.Enabled = True
                chkMenu.Enabled = True
                chkTrosak.Enabled = True
                chkTrgovacki.Enabled = True
                chkAmbPET.Enabled = True
                chkAmbALFE.Enabled = True
                chkAmbSTAKLO.Enabled = True
                lblVrsta.Text = "0"

                Dim NewVrste1 As Integer = 999
                Dim NewVrste2 As Integer = 999
                Dim NewVrste3 As Integer = 999
                Dim NewVrste4 As Integer = 999
                Dim NewVrste5 As Integer = 999
                Dim NewVrste6 As Integer = 999
                Dim NewVrste97 As Integer = 999
                Dim NewVrste99 As Integer = 999
                Dim NewVrste98 As Integer = 999
                Dim Filter As String = ""
                If chkProdajni.Checked = True Then
                    NewVrste1 = 0
                End If
                If chkUsluga.Checked = True Then
                    NewVrste2 = 1
                End If
                If chkProizvodni.Checked = True Then
                    NewVrste3 = 3
                End If
                If chkMenu.Checked = True Then
                    NewVrste4 = 4
                End If
                If chkTrosak.Checked = True Then
                    NewVrste5 = 5
                End If
                If chkTrgovacki.Checked = True Then
                    NewVrste6 = 9
                End If
                If chkAmbPET.Checked = True Then
                    NewVrste97 = 97
                End If
                If chkAmbALFE.Checked = True Then
                    NewVrste99 = 99
                End If
                If chkAmbSTAKLO.Checked = True Then
                    NewVrste98 = 98
                End If

                ' Each ticked type adds a term, with OR joining every term after the first. For
                ' example, Prodajni and Trgovacki ticked give " VRSTA = 0 OR VRSTA = 9". ALFE (99)
                ' is appended before STAKLO (98).
                If NewVrste1 <> 999 Then Filter = Filter & IIf(Filter = "", " VRSTA = ", " OR VRSTA = ") & NewVrste1
                If NewVrste2 <> 999 Then Filter = Filter & IIf(Filter = "", " VRSTA = ", " OR VRSTA = ") & NewVrste2
                If NewVrste3 <> 999 Then Filter = Filter & IIf(Filter = "", " VRSTA = ", " OR VRSTA = ") & NewVrste3
                If NewVrste4 <> 999 Then Filter = Filter & IIf(Filter = "", " VRSTA = ", " OR VRSTA = ") & NewVrste4
                If NewVrste5 <> 999 Then Filter = Filter & IIf(Filter = "", " VRSTA = ", " OR VRSTA = ") & NewVrste5
                If NewVrste6 <> 999 Then Filter = Filter & IIf(Filter = "", " VRSTA = ", " OR VRSTA = ") & NewVrste6
                If NewVrste97 <> 999 Then Filter = Filter & IIf(Filter = "", " VRSTA = ", " OR VRSTA = ") & NewVrste97
                If NewVrste99 <> 999 Then Filter = Filter & IIf(Filter = "", " VRSTA = ", " OR VRSTA = ") & NewVrste99
                If NewVrste98 <> 999 Then Filter = Filter & IIf(Filter = "", " VRSTA = ", " OR VRSTA = ") & NewVrste98
                ' With no type ticked the filter becomes "0" rather than an empty string.
                If Filter = "" Then Filter = "0"
                lblFilter.Text = Filter
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub
    ''' <summary>
    ''' Clearing the grid as soon as the combo is clicked keeps results for the old selection from
    ''' staying on screen.
    ''' </summary>
    Private Sub cboOdjeli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.Click
        dgvPregledRobno.DataSource = Nothing
    End Sub
    Private Sub cboOdjeli_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.GotFocus
        ' Selecting the whole text on focus lets typing replace the current entry.
        cboOdjeli.Select(0, Len(cboOdjeli.Text))
    End Sub
    Private Sub cboOdjeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOdjeli.KeyDown
        If e.KeyCode = 13 Then
            ' Enter is turned into Tab so the keyboard moves on to the next field.
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboIdentifikatori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIdentifikatori.Click
        dgvPregledRobno.DataSource = Nothing
    End Sub
    Private Sub cboIdentifikatori_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIdentifikatori.GotFocus
        cboIdentifikatori.Select(0, Len(cboIdentifikatori.Text))
    End Sub
    Private Sub cboIdentifikatori_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIdentifikatori.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboOdjeli_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.LostFocus


    End Sub
    ''' <summary>
    ''' Provjera runs first so the enabled state reflects the new department. Then any index above
    ''' the first entry replaces the article selection with a department caption and locks the
    ''' barcode box.
    ''' </summary>
    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged
        Provjera()
        If cboOdjeli.SelectedIndex > 0 Then
            ObrisiOdabraniArtikl()
            lblNazivArtikla.Text = ml_string(5023, "ODABRANI SU ARTIKLI IZ ODJELA ") & cboOdjeli.Text
            txtEAN.Enabled = False
        Else
            txtEAN.Enabled = True
            ObrisiOdabraniArtikl()
        End If
        Try

            ' -1 means no department ("0"), and 0 opens the department finder, whose empty result
            ' also becomes "0". Any other value is the department ID itself.
            If cboOdjeli.SelectedValue = -1 Then
                lblOdjel.Text = "0"
            ElseIf cboOdjeli.SelectedValue = 0 Then
                lblOdjel.Text = frmFindOdjeli.FindOdjeli
                If lblOdjel.Text = "" Then lblOdjel.Text = "0"
            Else
                lblOdjel.Text = cboOdjeli.SelectedValue
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cboIdentifikatori_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIdentifikatori.LostFocus
    End Sub
    ''' <summary>
    ''' Mirrors the department handler: a real identifier replaces the article selection and locks
    ''' the barcode box.
    ''' </summary>
    Private Sub cboIdentifikatori_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIdentifikatori.SelectedIndexChanged
        Provjera()
        If cboIdentifikatori.SelectedIndex > 0 Then
            ObrisiOdabraniArtikl()
            lblNazivArtikla.Text = ml_string(5171, "ODABRANI SU ARTIKLI IDENTIFIKATORA ") & cboIdentifikatori.Text
            txtEAN.Enabled = False
        Else
            txtEAN.Enabled = True
            ObrisiOdabraniArtikl()

        End If
        Try

            ' -1 stores "0", and 0 opens the identifier-group finder, where an empty answer also
            ' gives "0". Any other value is stored directly.
            If cboIdentifikatori.SelectedValue = -1 Then
                lblIdent.Text = "0"
            ElseIf cboIdentifikatori.SelectedValue = 0 Then
                lblIdent.Text = frmFindIdentGrupe.FindIdent
                If lblIdent.Text = "" Then lblIdent.Text = "0"
            Else
                lblIdent.Text = cboIdentifikatori.SelectedValue
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The boxes are first cleared with only Trgovacki set, then all set, so goods mode always
    ''' starts with all nine types ticked. It also unlocks gbRepka, the print-all button and the VAT
    ''' combo, resetting VAT to -1.
    ''' </summary>
    Private Sub rbTrgoArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTrgoArtikli.CheckedChanged
        If rbTrgoArtikli.Checked Then
            chkProdajni.Checked = False
            chkUsluga.Checked = False
            chkProizvodni.Checked = False
            chkMenu.Checked = False
            chkTrosak.Checked = False
            chkTrgovacki.Checked = True
            chkAmbPET.Checked = False
            chkAmbALFE.Checked = False
            chkAmbSTAKLO.Checked = False

            chkProdajni.Checked = True
            chkUsluga.Checked = True
            chkProizvodni.Checked = True
            chkMenu.Checked = True
            chkTrosak.Checked = True
            chkTrgovacki.Checked = True
            chkAmbPET.Checked = True
            chkAmbALFE.Checked = True
            chkAmbSTAKLO.Checked = True
            gbRepka.Enabled = True
            btnIspisSvihRacuna.Enabled = True
            cboPDV.SelectedValue = -1
            cboPDV.Enabled = True
        End If
        ' This runs even when the button is being unchecked, so switching modes always clears the
        ' article and rebuilds the filter.
        ObrisiOdabraniArtikl()
        Provjera()
    End Sub

    ''' <summary>
    ''' Puts the article selection back to "none": empty barcode and name, ID 0, and lblPLU "0".
    ''' </summary>
    Private Sub ObrisiOdabraniArtikl()
        txtEAN.Clear()
        lblNazivArtikla.Text = ""
        nudIDArtikla.Value = 0
        lblPLU.Text = "0"
    End Sub
    Private Sub rbSastojci_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSastojci.CheckedChanged
        ' Ingredients mode unticks every type and locks gbRepka, the print-all button and the VAT
        ' combo, with VAT reset to -1.
        If rbSastojci.Checked Then
            chkProdajni.Checked = False
            chkUsluga.Checked = False
            chkProizvodni.Checked = False
            chkMenu.Checked = False
            chkTrosak.Checked = False
            chkTrgovacki.Checked = False
            chkAmbPET.Checked = False
            chkAmbALFE.Checked = False
            chkAmbSTAKLO.Checked = False
            gbRepka.Enabled = False
            btnIspisSvihRacuna.Enabled = False
            cboPDV.SelectedValue = -1
            cboPDV.Enabled = False
        End If
        ObrisiOdabraniArtikl()
        Provjera()

    End Sub



    Private Sub cboOperater_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOperater.SelectedIndexChanged
        Provjera()
        Try

            ' -1 stores "0". 0 opens the operator finder, which is given the current cost-center
            ' value; an empty answer becomes "0".
            If cboOperater.SelectedValue = -1 Then
                lblOper.Text = "0"
            ElseIf cboOperater.SelectedValue = 0 Then

                lblOper.Text = frmFindOper.FindOper(cboMT.SelectedValue)
                If lblOper.Text = "" Then lblOper.Text = "0"
            Else
                lblOper.Text = cboOperater.SelectedValue
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboKasa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged
        Provjera()
        Try

            ' With no selected value the handler leaves lblKasa unchanged.
            If IsNothing(cboKasa.SelectedValue) Then Exit Sub
            If cboKasa.SelectedValue = -1 Then
                lblKasa.Text = "0"
                If lblKasa.Text = "" Then lblKasa.Text = "0"
            ElseIf cboKasa.SelectedValue = 0 Then
                ' Value 0 opens the register finder for the current cost center, and an empty
                ' answer is stored as "0".
                lblKasa.Text = frmFindBrivovik.FindBrivovik(cboMT.SelectedValue)
                If lblKasa.Text = "" Then lblKasa.Text = "0"
            Else
                lblKasa.Text = cboKasa.SelectedValue
            End If
        Catch ex As Exception
        End Try
    End Sub



    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' Only the closed-receipts option selects ZakljuceniRacuni; any other state shows open
        ' receipts.
        If rbZakljuceni.Checked Then
            ZakljuceniRacuni()
        Else
            NezakljuceniRacuni()
        End If
    End Sub



End Class
