' Handles the trade calculation document: it lists the calculation's lines joined with their
' receipt rows, deletes a whole calculation in one SQL transaction, and loads an article's name,
' VAT rate, packaging and EAN into the entry fields. The rest are focus and key handlers that move
' the cursor with Tab on Enter and check the cost centre, supplier, year and date. Many of these
' handlers choose between two modes. When OvaBaza.ImaUdaljeneKonekcije is true, the
' MT_PRIMKAKALKULACIJA flag of DictPostavkeRadaMT for the selected cboMT value decides; otherwise
' the PrimkaKalkulacija setting read with GetSetting decides, with "1" meaning the combined
' receipt/calculation mode. That mode sets which tables are deleted, which success text and
' document-number routine are used, and whether the quantity fields show.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports ADODB

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Fills dgvKalkulacija with this calculation's lines, including the receipt quantity and EAN,
    ''' and then proposes the next line number in nudRB.
    ''' </summary>
    Private Sub PrikaziStavke2()
        Try
            ' The INNER JOIN to PrimkeS matches by article, line number (RB = BrStavke) and by
            ' receipt head equal to this calculation's ID. A line that has no receipt row under
            ' that head is not listed.
            Dim dt As DataTable = SelectResult(" SELECT KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, KalkulacijeS.ZadnjaCijena, KalkulacijeS.FakturnaCijena, KalkulacijeS.RbtZbroj,  KalkulacijeS.RbtOsnovni_P, KalkulacijeS.RbtOsnovni_KN, KalkulacijeS.RbtDodatni1_P,  KalkulacijeS.RbtDodatni1_KN, KalkulacijeS.RbtDodatni2_P,  KalkulacijeS.RbtDodatni2_KN, KalkulacijeS.RbtDodatni3_P, KalkulacijeS.RbtDodatni3_KN,  KalkulacijeS.RbtDodatni4_P, KalkulacijeS.RbtDodatni4_KN,  KalkulacijeS.RbtDodatni5_P, KalkulacijeS.RbtDodatni5_KN, KalkulacijeS.UkupniRabat_P,  KalkulacijeS.UkupniRabat_KN, KalkulacijeS.NC,  KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN,  KalkulacijeS.Ambalaza, KalkulacijeS.MPC, PrimkeS.Kolicina, PrimkeS.EAN,KalkulacijeS.ZavisniTrosak  FROM Artikli INNER JOIN  KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla  INNER JOIN Primkes on PrimkeS.IDArtikla = KalkulacijeS.IDArtikla and PrimkeS.BrStavke = KalkulacijeS.RB  WHERE KalkulacijeS.ID = " & nudIDKalk.Value & " and PrimkeS.IDGlave = " & nudIDKalk.Value & " ORDER BY KalkulacijeS.RB ", Nothing, True)

            dgvKalkulacija.DataSource = dt

            ' Kolicina comes from PrimkeS through the join, so the grid shows the receipt quantity
            ' next to each calculation line.
            dgvKalkulacija.Columns("Kolicina").Visible = True

            ' Rows are ordered by RB, so the last row has the highest number. If the last RB is 7,
            ' nudRB becomes 8; a gap such as 1, 2, 5 still gives 6.
            If dgvKalkulacija.RowCount > 0 Then
                nudRB.Value = dgvKalkulacija.Rows(dgvKalkulacija.RowCount - 1).Cells("RB").Value + 1
            Else
                ' With no rows, RowCount is 0, so the first line is numbered 1.
                nudRB.Value = dgvKalkulacija.RowCount + 1
            End If
            ' Clearing CurrentCell leaves no row current after the rebinding.
            dgvKalkulacija.CurrentCell = Nothing
            ' Scrolls so the last line shows; with one row or none there is nothing to scroll.
            If dgvKalkulacija.RowCount > 1 Then dgvKalkulacija.FirstDisplayedScrollingRowIndex = dgvKalkulacija.RowCount - 1

        Catch ex As Exception
            ' If SelectResult throws, DataSource is never reassigned, so the grid keeps its
            ' earlier rows and nudRB keeps its earlier value. The exception text is not shown.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4269, "Greška pri prikazu stavaka kalkulacija"), ml_string(1037, "Kalkulacija"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the whole calculation, not a single line. The checks run in this order: the document
    ''' type must be allowed on this database for the cost centre, the user must hold permission 55,
    ''' the grid must have lines, and the user must confirm. Any failed check leaves without
    ''' touching the database.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If DozvolaOK(55, gUserID, True) = False Then Exit Sub

        If dgvKalkulacija.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4270, "NE MOŽETE OBRISATI KALKULACIJU, KALKULACIJA NEMA STAVAKA."), ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' Button2 is the default, so pressing Enter on the question answers No and nothing is
        ' deleted.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4038, "BRISANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' One command object is reused for every delete; each new CommandText runs on the same
        ' connection and transaction.
        Dim comm As New SqlCommand("", myConnection)
        Dim s As SqlTransaction = Nothing

        Try
            ' The transaction is assigned to s before any delete so the Catch block can roll back
            ' whatever already ran.
            s = myConnection.BeginTransaction
            comm.Transaction = s
            ' In combined mode the receipt that shares this ID is deleted as well; otherwise only
            ' the calculation tables are touched.
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA = True Then
                    ' The receipt is removed in the order lines (PrimkeS, keyed by IDGlave), then
                    ' T, then head (PrimkeG). Receipt and calculation use the same number,
                    ' nudIDKalk, just as the join in PrikaziStavke2 expects.
                    comm.CommandText = "Delete from PrimkeS where IDGlave=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from PrimkeT where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from PrimkeG where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()

                    ' The calculation tables follow the same order as the receipt tables: lines,
                    ' then T, then the head, all keyed by ID.
                    comm.CommandText = "Delete from KalkulacijeS where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from KalkulacijeT where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from KalkulacijeG where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                Else
                    ' Calculation-only mode: any receipt rows under this number stay in the
                    ' database.
                    comm.CommandText = "Delete from KalkulacijeS where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from KalkulacijeT where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from KalkulacijeG where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                End If
            Else
                ' Without remote connections the mode comes from the local PrimkaKalkulacija
                ' setting instead of the cost-centre dictionary; a missing setting defaults to
                ' "0", which is calculation-only.
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    comm.CommandText = "Delete from PrimkeS where IDGlave=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from PrimkeT where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from PrimkeG where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()

                    comm.CommandText = "Delete from KalkulacijeS where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from KalkulacijeT where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from KalkulacijeG where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                Else
                    comm.CommandText = "Delete from KalkulacijeS where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from KalkulacijeT where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                    comm.CommandText = "Delete from KalkulacijeG where ID=" & nudIDKalk.Value
                    comm.ExecuteNonQuery()
                End If
            End If
            ' Commit makes all three or all six deletes permanent together. If any earlier delete
            ' throws, none of them survive, because the Catch block rolls them back.
            comm.Transaction.Commit()

            ' The refresh and field clearing run only after the commit. An exception from here on
            ' reaches the Catch block with the data already deleted.
            PrikaziKalk()

            ' Prazni clears the entry, txtEAN is re-enabled and focus returns to the cost centre
            ' so a new document can start.
            Prazni()
            txtEAN.Enabled = True
            cboMT.Focus()


            ' The success text follows the same mode test as the deletes, naming the receipt only
            ' when it was deleted as well.
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA = True Then
                    Poruka(ml_string(4271, "PRIMKA/KALKULACIJA USPJEŠNO OBRISANA !"))
                Else
                    Poruka(ml_string(4272, "KALKULACIJA USPJEŠNO OBRISANA !"))
                End If
            Else
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    Poruka(ml_string(4271, "PRIMKA/KALKULACIJA USPJEŠNO OBRISANA !"))
                Else
                    Poruka(ml_string(4272, "KALKULACIJA USPJEŠNO OBRISANA !"))
                End If
            End If
        Catch ex As Exception
            ' A committed transaction has no connection (and the command no longer returns it):
            ' the delete went through, only the refresh failed.
            If s IsNot Nothing AndAlso s.Connection Is Nothing Then
                Poruka("GREŠKA - " & ex.Message)
                Exit Sub
            End If
            ' Rollback runs only for a transaction that was begun and not committed. If
            ' BeginTransaction itself failed, s is Nothing and only the error box appears.
            If s IsNot Nothing Then s.Rollback()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4273, "GREŠKA PRI BRISANJU KALKULACIJE !"), ml_string(4274, "BRISANJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the entry fields for the article in nudIDArtikla. If that article is already in the
    ''' grid, its row is selected and shown first. Then the article's name, VAT id and packaging are
    ''' loaded, followed by the VAT rate and an EAN. PrethodnaKalk runs at the end even when a
    ''' lookup failed.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)

        Dim IDArtikla As Boolean

        Try
            IDArtikla = False
            If dgvKalkulacija.RowCount > 0 Then
                ' The scan stops at the first row with this article, so if the article appears on
                ' several lines only the earliest one is selected.
                For i As Integer = 0 To dgvKalkulacija.RowCount - 1
                    If dgvKalkulacija.Rows(i).Cells("IDArtikla").Value = nudIDArtikla.Value Then
                        IDArtikla = True
                        dgvKalkulacija.Rows(i).Selected = True
                        PrikaziStavku()
                        Exit For
                    End If
                Next
            End If


            ' If no Artikli row has this ID, Rows(0) throws; the Catch below shows the message and
            ' none of the later fields change.
            Dim dt As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' The label is the name, with the code in brackets only when Sifra is not empty. For
            ' example, Naziv "Mlijeko" and Sifra "123" give "Mlijeko ( 123 )", and an empty Sifra
            ' gives "Mlijeko".
            lblNazivArtikla.Text = dt.Rows(0).Item("Naziv") & IIf(Len(dt.Rows(0).Item("Sifra")) > 0, " ( " & dt.Rows(0).Item("Sifra") & " )", "")
            ' Porez holds a key into PoreziPDV; it is stored in nudPDVID and used for the rate
            ' lookup just below.
            nudPDVID.Value = CDec(dt.Rows(0).Item("Porez"))
            nudAmbalaza.Value = CDec(dt.Rows(0).Item("Ambalaza"))

            dt = SelectResult("Select * from PoreziPDV where ID=" & nudPDVID.Value, Nothing, True)
            ' With no matching tax row, nudPDVPosto keeps the rate of the previous article. Focus
            ' goes back to the EAN box with its text selected, yet the EAN lookup below still
            ' runs.
            If dt.Rows.Count = 0 Then

                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4147, "PDV nije definiran !!!"), ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
            Else
                nudPDVPosto.Value = CDec(dt.Rows(0).Item("Stopa"))
            End If

            Dim EAN_Postoji = False

            ' Chooses which EAN goes into txtEAN: the first row flagged GlavniEAN wins, and
            ' without such a flag the first row returned is used. For example, rows A (not main)
            ' and B (main) give B.
            Dim dtEAN As System.Data.DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dtEAN.Rows.Count > 0 Then
                For i As Integer = 0 To dtEAN.Rows.Count - 1

                    If dtEAN.Rows(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = dtEAN.Rows(i).Item("EAN")
                        EAN_Postoji = True
                        Exit For
                    Else
                        EAN_Postoji = False
                    End If
                Next

                If EAN_Postoji = False Then
                    txtEAN.Text = dtEAN.Rows(0).Item("EAN")
                End If
                ' Tab is sent only when the article has at least one EAN, moving focus past the
                ' filled-in box. With no EAN rows, txtEAN keeps its text and focus stays where it
                ' is.
                SendKeys.Send(vbTab)
            End If

            dtEAN = Nothing

        Catch ex As Exception
            Poruka("GREŠKA - " & ex.Message)
        End Try
        ' This call sits outside the Try, so it runs after both a successful load and a caught
        ' error.
        PrethodnaKalk()
    End Sub


    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so the user can move through the header fields with Enter; the
    ''' other KeyDown handlers here do the same.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Runs the database check for the chosen cost centre, then shows or hides the quantity, total
    ''' and input-VAT controls for the current mode. Every branch resets nudUnesenaKolicina to 0 and
    ''' nudUdioJMJ to 1.
    ''' </summary>
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If OvaBaza.ImaUdaljeneKonekcije Then
            If DictPostavkeRadaMT(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA = True Then
                lblKolicina.Visible = True
                nudKolicina.Visible = True
                lblUkupno.Visible = True
                nudUkupniIznos.Visible = True

                btnUlazniPDV.Visible = True

                ' In combined mode, when mUdioJMJTRGPrimka is set, the pnlUdio panel appears and
                ' nudKolicina is disabled, so the quantity is not typed directly.
                If mUdioJMJTRGPrimka = True Then
                    pnlUdio.Visible = True
                    nudUnesenaKolicina.Value = 0
                    nudUdioJMJ.Value = 1
                    nudKolicina.Enabled = False
                Else
                    pnlUdio.Visible = False
                    nudUnesenaKolicina.Value = 0
                    nudUdioJMJ.Value = 1
                    nudKolicina.Enabled = True
                End If
            Else
                ' Calculation-only mode hides the quantity, total and input-VAT controls, and
                ' hides the pnlUdio panel whatever mUdioJMJTRGPrimka says.
                lblKolicina.Visible = False
                nudKolicina.Visible = False
                lblUkupno.Visible = False
                nudUkupniIznos.Visible = False

                btnUlazniPDV.Visible = False

                pnlUdio.Visible = False
                nudUnesenaKolicina.Value = 0
                nudUdioJMJ.Value = 1
                nudKolicina.Enabled = True
            End If
        Else
            If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                lblKolicina.Visible = True
                nudKolicina.Visible = True
                lblUkupno.Visible = True
                nudUkupniIznos.Visible = True

                btnUlazniPDV.Visible = True

                If mUdioJMJTRGPrimka = True Then
                    pnlUdio.Visible = True
                    nudUnesenaKolicina.Value = 0
                    nudUdioJMJ.Value = 1
                    nudKolicina.Enabled = False
                Else
                    pnlUdio.Visible = False
                    nudUnesenaKolicina.Value = 0
                    nudUdioJMJ.Value = 1
                    nudKolicina.Enabled = True
                End If
            Else
                lblKolicina.Visible = False
                nudKolicina.Visible = False
                lblUkupno.Visible = False
                nudUkupniIznos.Visible = False

                btnUlazniPDV.Visible = False

                pnlUdio.Visible = False
                nudUnesenaKolicina.Value = 0
                nudUdioJMJ.Value = 1
                nudKolicina.Enabled = True
            End If
        End If

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboDobavljač_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus

    End Sub

    Private Sub cboDobavljač_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDobavljac.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' The supplier is mandatory: leaving the box empty shows a message and puts focus straight
    ''' back on it.
    ''' </summary>
    Private Sub cboDobavljač_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus
        If cboDobavljac.Text = "" Then
            Poruka(ml_string(4275, "OBAVEZAN ODABIR !"))
            cboDobavljac.Select()
            Exit Sub
        Else

        End If
    End Sub

    Private Sub cboDobavljač_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Entering the year box selects its text, clears the entry fields and starts a new line
    ''' through Prazni and NovaStavka.
    ''' </summary>
    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus

        nudGodina.Select(0, Len(nudGodina.Text))

        Prazni()
        NovaStavka()

    End Sub


    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Shows the document number for the chosen year: PrikaziBrojDok2 in combined mode,
    ''' PrikaziBrojDok otherwise.
    ''' </summary>
    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus

        If OvaBaza.ImaUdaljeneKonekcije Then
            If DictPostavkeRadaMT(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA = True Then
                PrikaziBrojDok2()
            Else
                PrikaziBrojDok()
            End If
        Else
            If GetSetting(ml_string(4276, "Bratenex"), "OM", "PrimkaKalkulacija", "0") = "1" Then
                PrikaziBrojDok2()
            Else
                PrikaziBrojDok()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The number is refreshed before the mFormLoaded check, so it also updates while the form
    ''' loads. The year warnings appear only after loading.
    ''' </summary>
    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        Try
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA = True Then
                    PrikaziBrojDok2()
                Else
                    PrikaziBrojDok()
                End If
            Else
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    PrikaziBrojDok2()
                Else
                    PrikaziBrojDok()
                End If
            End If
            If mFormLoaded = False Then Exit Sub
            ' A year other than the current one needs confirmation; answering No keeps the new
            ' value and only returns focus to the year box.
            If nudGodina.Value <> Date.Now.Year Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then
                    nudGodina.Select()
                    Exit Sub
                End If
            End If
            ' This only informs the user: a date outside the chosen year is allowed to stay.
            If Year(dtpDatum.Value) <> nudGodina.Value Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' While the form is built no cost centre is chosen yet and the lookup fails every time.
            If cboMT.SelectedValue IsNot Nothing Then Poruka("GREŠKA - " & ex.Message)
        End Try
    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Validates the document date when leaving the picker. The checks run in order: the year must
    ''' match (information only), the period must not be locked, the database must be allowed, and
    ''' no closed inventory may exist. A locked period or closed inventory resets the date to today
    ''' and keeps focus here.
    ''' </summary>
    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus

        ' All checks are skipped while btnZakljuci is disabled.
        If btnZakljuci.Enabled = False Then Exit Sub

        If Year(dtpDatum.Value) <> nudGodina.Value Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' LockPeriod is a form field, so the result of this check stays available to other code on
        ' the form.
        LockPeriod = SmartOffice.PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' btnUpdateGlave is enabled before the inventory check, so it stays enabled even when that
        ' check resets the date.
        btnUpdateGlave.Enabled = True

        mPostojiInventura = SmartOffice.PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "T")
        If mPostojiInventura Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4265, "Datum  zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub txtNapomena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
        txtNapomena.Select(0, Len(txtNapomena.Text))
    End Sub

    Private Sub txtNapomena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNapomena.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtNapomena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus

    End Sub

    Private Sub txtNapomena_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.TextChanged

    End Sub


    ''' <summary>
    ''' Selecting all the text on focus lets a typed number replace the old value instead of being
    ''' added to it; the other GotFocus handlers here do the same.
    ''' </summary>
    Private Sub nudFakturna_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFakturna.GotFocus
        nudFakturna.Select(0, Len(nudFakturna.Text))
    End Sub

    Private Sub nudFakturna_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudFakturna.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        ElseIf e.KeyCode = Keys.F5 Then
            ' F5 removes VAT from the invoice price and F8 adds it. At a 25% rate, 125 becomes 100
            ' with F5, and 100 becomes 125 with F8. Each change raises ValueChanged, so UkRabat
            ' runs again.
            nudFakturna.Value = nudFakturna.Value / (1 + nudPDVPosto.Value / 100)

        ElseIf e.KeyCode = Keys.F8 Then
            nudFakturna.Value = nudFakturna.Value * (1 + nudPDVPosto.Value / 100)

        End If
    End Sub

    Private Sub nudFakturna_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFakturna.LostFocus

    End Sub

    ''' <summary>
    ''' The discount totals are recomputed on every change of the invoice price or a discount
    ''' percentage, including the changes that F5 and F8 make.
    ''' </summary>
    Private Sub nudFakturna_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFakturna.ValueChanged
        UkRabat()
    End Sub

    Private Sub nudRbtPosto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPosto.GotFocus
        nudRbtPosto.Select(0, Len(nudRbtPosto.Text))
    End Sub

    Private Sub nudRbtPosto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRbtPosto.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudRbtPosto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPosto.LostFocus

    End Sub

    Private Sub nudRbtPosto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPosto.ValueChanged
        UkRabat()
    End Sub

    Private Sub nudRabatOsnovni_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatOsnovni.GotFocus
        nudRabatOsnovni.Select(0, Len(nudRabatOsnovni.Text))
    End Sub

    Private Sub nudRabatOsnovni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatOsnovni.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudRabatOsnovni_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatOsnovni.LostFocus

    End Sub


    Private Sub nudRbtPostoDod1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod1.GotFocus
        nudRbtPostoDod1.Select(0, Len(nudRbtPostoDod1.Text))
    End Sub

    Private Sub nudRbtPostoDod1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRbtPostoDod1.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)

    End Sub

    Private Sub nudRbtPostoDod1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod1.LostFocus

    End Sub

    Private Sub nudRbtPostoDod1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod1.ValueChanged
        UkRabat()
    End Sub

    Private Sub nudRabatDodatni1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni1.GotFocus
        nudRabatDodatni1.Select(0, Len(nudRabatDodatni1.Text))
    End Sub

End Class
