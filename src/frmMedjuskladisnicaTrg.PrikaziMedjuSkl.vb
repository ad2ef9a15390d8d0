' Loads one inter-warehouse transfer document into the form and checks its date. PrikaziMedjuSkl
' finds the MedjuSklG header by direction (chkUlaz), warehouse type, warehouse, year and number.
' It fills the header controls and sets which buttons are enabled from the closed, storno and
' locked-period state. PrikaziStavku relies on nudIDMed, which PrikaziMedjuSkl sets, to load the
' grid's selected MedjusklS item into the editor fields. ZadnjaMeduskl queries with the same key
' as PrikaziMedjuSkl, and dtpDatum_LostFocus rechecks a typed date, storing its results in the
' shared LockPeriod and mPostojiInventura fields.
Imports DevExpress.XtraEditors

Partial Public Class frmMedjuskladisnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        ' btnZakljuci is disabled for closed or locked documents, so the date cannot be saved and
        ' none of the checks are run.
        If btnZakljuci.Enabled = False Then Exit Sub

        ' A year mismatch only warns; unlike the checks below, it keeps the entered date.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The warehouse checked is the receiving one (Dopremno) for an inbound document and the
        ' sending one (Otpremno) for an outbound one.
        LockPeriod = PostojiLock(dtpDatum.Value, IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue))
        If LockPeriod = True Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Resetting to the current time and refocusing makes the user leave the field again,
            ' which reruns these checks.
            dtpDatum.Value = Now
            dtpDatum.Focus()
            Exit Sub
        End If

        'If there is confirmed inventory 
        mPostojiInventura = PostojiInventura(dtpDatum.Value, IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), "T")
        If mPostojiInventura = True Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Now
            dtpDatum.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    ''' <summary>
    ''' Returns the highest document number for the current direction, warehouse type (K or T),
    ''' warehouse and year. If the query throws, the error is passed on to the caller.
    ''' </summary>
    Function ZadnjaMeduskl() As Int64
        Dim DT As DataTable
        Try
            If chkUlaz.Checked = True Then
                ' Inbound numbers are counted per receiving warehouse and outbound numbers per
                ' sending warehouse, each within one type (K or T) and one year.
                DT = SelectResultThread("Select Max(RBMedjuSkl) as Br from MedjuSklG where Ulaz=1 and VrstaSkladista='" & IIf(chkKonsignacija.Checked = True, "K", "T") & "' and Dopremno=" & cboDopremno.SelectedValue & " And Godina = " & nudGodina.Value)
            Else
                DT = SelectResultThread("Select Max(RBMedjuSkl) as Br from MedjuSklG where Ulaz=0 and VrstaSkladista='" & IIf(chkKonsignacija.Checked = True, "K", "T") & "' and Otpremno=" & cboOtpremno.SelectedValue & " And Godina = " & nudGodina.Value)
            End If

            ' MAX over no matching rows still returns one row, holding NULL, so the first document
            ' of a year gives 0.
            If IsDBNull(DT.Rows(0).Item("Br")) Then
                ZadnjaMeduskl = 0
            Else
                ZadnjaMeduskl = DT.Rows(0).Item("Br")
            End If

            DT = Nothing
        Catch ex As Exception
            ' A bare Throw rethrows with the original stack trace.
            Throw
        End Try


    End Function

    Private Sub PrikaziStavku()
        ' With an empty grid there is no selected row, and SelectedRows(0) would throw.
        If dgvMedjuskl.RowCount = 0 Then Exit Sub
        Try
            Dim DT As DataTable = Nothing
            ' The item is keyed by the header ID plus BrStavke and IDArtikla from the selected
            ' row. Naziv adds the code in parentheses when it is not empty, so a name Milk with
            ' code 12 shows "Milk( 12 )". Because of the inner join, an item whose article is gone
            ' returns no row, and Rows(0) then throws into the empty Catch.
            DT = SelectResult("SELECT MedjusklS.IDGlave, MedjusklS.BrStavke, MedjusklS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, MedjusklS.Kolicina, MedjusklS.NC, MedjusklS.Marza, MedjusklS.MarzaIznos, MedjusklS.PDVID, MedjusklS.PDVStopa, MedjusklS.PDVIznos, MedjusklS.Ambalaza, MedjusklS.MPC, MedjusklS.Kolicina * MedjusklS.MPC AS Iznos, MedjusklS.EAN FROM Artikli INNER JOIN MedjusklS ON Artikli.ID = MedjusklS.IDArtikla WHERE MedjusklS.IDGlave = " & nudIDMed.Value & " and BrStavke=" & dgvMedjuskl.SelectedRows(0).Cells("BrStavke").Value & " and IDArtikla=" & dgvMedjuskl.SelectedRows(0).Cells("IDArtikla").Value, , True)

            nudRB.Value = DT.Rows(0).Item("BrStavke")

            txtEAN.Text = DT.Rows(0).Item("EAN")
            lblNazivArtikla.Text = DT.Rows(0).Item("Naziv")
            nudKolicina.Value = DT.Rows(0).Item("Kolicina")
            nudIDArtikla.Value = DT.Rows(0).Item("IDArtikla")
            nudNC.Value = DT.Rows(0).Item("NC")
            nudMarzaP.Value = DT.Rows(0).Item("Marza")
            nudMarza.Value = DT.Rows(0).Item("MarzaIznos")
            nudPDVID.Value = DT.Rows(0).Item("PDVID")
            nudPDVP.Value = DT.Rows(0).Item("PDVStopa")
            nudPDV.Value = DT.Rows(0).Item("PDVIznos")
            nudAmbalaza.Value = DT.Rows(0).Item("Ambalaza")
            nudMPC.Value = DT.Rows(0).Item("MPC")

            ' Stock is shown only for outbound documents, and only when the registry setting
            ' TrenutnaZalihaDok under Bratenex/OM is "1".
            If chkUlaz.Checked = False Then
                Dim Zaliha As Decimal = 0
                If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                    ' The stock date is moved to 23:59:59 on the document's day, so all of that
                    ' day's movements are counted.
                    Zaliha = ZalihaArtikla(cboOtpremno.SelectedValue, CDate(Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), nudIDArtikla.Value)
                    lblZaliha.Text = Zaliha
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

    Public Sub PrikaziMedjuSkl()
        Try
            Dim DT As New DataTable
            If chkUlaz.Checked = True Then
                ' Generating an inbound document from this one is only offered for a closed
                ' outbound document, so it is switched off for inbound ones.
                btnGenerirajUlaz.Enabled = False

                DT = SelectResult("Select * from MedjuSklG where Ulaz=1 and VrstaSkladista='" & IIf(chkKonsignacija.Checked = True, "K", "T") & "' and Dopremno=" & cboDopremno.SelectedValue & " and Godina=" & nudGodina.Value & " and RBMedjuSkl=" & nudBroj.Value, , True)
            Else
                DT = SelectResult("Select * from MedjuSklG where Ulaz=0 and VrstaSkladista='" & IIf(chkKonsignacija.Checked = True, "K", "T") & "' and Otpremno=" & cboOtpremno.SelectedValue & " and Godina=" & nudGodina.Value & " and RBMedjuSkl=" & nudBroj.Value, , True)
            End If
            ' A found header shows the saved document; no row means the number is new and the form
            ' is reset for entry.
            If DT.Rows.Count > 0 Then
                cboOtpremno.SelectedValue = DT.Rows(0).Item("Otpremno")
                cboDopremno.SelectedValue = DT.Rows(0).Item("Dopremno")
                dtpDatum.Value = IIf(IsDBNull(DT.Rows(0).Item("Datum")), Now, DT.Rows(0).Item("Datum"))
                ' A missing close date is shown as 1900-01-01, which marks "not closed" in the
                ' date picker.
                dtpDatumZaklj.Value = IIf(IsDBNull(DT.Rows(0).Item("DatumZaklj")), Convert.ToDateTime("1900-01-01 00:00:00.000"), DT.Rows(0).Item("DatumZaklj"))
                nudGodina.Value = DT.Rows(0).Item("Godina")
                txtNapomena.Text = DT.Rows(0).Item("Napomena").ToString()
                nudIDMed.Value = DT.Rows(0).Item("ID")
                LockPeriod = PostojiLock(dtpDatum.Value, IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue))
                ' A closed document cannot be edited; the delete button becomes a storno button.
                If DT.Rows(0).Item("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(3335, "STORNO")

                    If DT.Rows(0).Item("Storno") = True Then
                        'STORNO

                        btnBriši.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                        If chkUlaz.Checked = False Then
                            btnGenerirajUlaz.Enabled = False
                        End If
                    Else

                        'ZAKLJUCENO
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBriši.Enabled = True
                        If chkUlaz.Checked = False Then
                            btnGenerirajUlaz.Enabled = True
                        End If
                    End If

                    ' This overrides the enabling set just above, whether or not the document is
                    ' already storno: storno is available only when the Aplikacija setting is "2".
                    If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
                        btnBriši.Enabled = True
                    Else
                        btnBriši.Enabled = False
                    End If
                Else
                    btnSpremi.Enabled = True
                    btnUcitaj.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True
                    btnUpdateGlave.Enabled = True
                    If chkUlaz.Checked = False Then
                        btnGenerirajUlaz.Enabled = False
                    End If
                End If

                ' A locked period overrides every state above, disabling edits, closing and
                ' deleting, and the warning is added to the status text.
                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = False
                End If
                lblStatusDok.Visible = True
            Else
                ' New-document state: nudIDMed 0 means no header exists yet, so PrikaziStavku and
                ' the packaging check below match nothing real.
                lblStatusDok.Visible = False
                btnUpdateGlave.Enabled = True
                nudIDMed.Value = 0
                btnSpremi.Enabled = True
                btnUcitaj.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = ml_string(296, "Briši")
                btnBriši.Enabled = True
                dtpDatum.Value = Now
                dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
                txtNapomena.Clear()
                If chkUlaz.Checked = False Then
                    btnGenerirajUlaz.Enabled = False
                End If

            End If
            'provjera inventara na ambalazi 
            DT = SelectResult("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=4 and id_dokumenta=" & nudIDMed.Value, , True)
            ' Red marks a document that already has packaging inventory rows (vrsta_dokumenta 4)
            ' linked to its ID; otherwise the button takes btnGenerirajUlaz's color.
            If DT.Rows(0).Item("uk") = 0 Then
                btn_ambalaza.BackColor = btnGenerirajUlaz.BackColor
            Else
                btn_ambalaza.BackColor = Color.Red
            End If


            DT = Nothing

        Catch ex As Exception
        End Try
    End Sub

End Class
