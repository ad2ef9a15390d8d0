' Manages restaurant-style reservations stored in the Rezervacije table, always scoped to the MT
' and Kasa chosen in the two combo boxes. Loading fills the MT combo, and PostaviKasu then fills
' the Kasa combo for that MT. Both values must be selected before any query, because their
' SelectedValue is built into every SQL string. Prikaz rebinds the grid, and RowEnter copies the
' selected row into the edit controls. btnSpremi inserts or updates by the MT+Kasa+RB key. The
' mail and print-confirmation buttons are switched off by Prazni and Prikaz, and switched on only
' after a save or a row selection.
Option Compare Text
Imports System.Data.SqlClient
Public Class frmRezervacije

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Prikaz()
    End Sub

    ''' <summary>
    ''' Picks one of three queries, sorted by datum. When neither rbSve nor rbNeaktivne is checked,
    ''' only rows with Aktivna=1 are shown. The buttons are disabled after binding, so they stay off
    ''' until the user picks a row or saves.
    ''' </summary>
    Public Sub Prikaz()
        Dim db As DataTable = Nothing
        Dim sSQL As String

        If rbSve.Checked Then
            sSQL = "select * from Rezervacije where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " order by datum"
        ElseIf rbNeaktivne.Checked Then
            sSQL = "select * from Rezervacije where Aktivna=0 and MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " order by datum"
        Else
            sSQL = "select * from Rezervacije where Aktivna=1 and MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " order by datum"
        End If

        db = modSmartOffice.SelectResult(sSQL, Nothing, True)
        dgvRezervacije.DataSource = db

        btnPosaljiMail.Enabled = False
        btnIspisPotvrde.Enabled = False

        dgvRezervacije.ClearSelection()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the editors and proposes the next RB for the current MT and Kasa. For example, if the
    ''' largest existing RB is 7, nudRB becomes 8. When there are no rows, max returns DBNull, which
    ''' is treated as 0, giving 1.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Dim db As DataTable = Nothing
        Prazni()
        'postavi slijedeći redni broj u polju nudRb
        db = modSmartOffice.SelectResult("Select max(RB) as Max from Rezervacije where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue, Nothing, True)
        ' An aggregate MAX always returns exactly one row, so Rows(0) exists even when the table
        ' has no matching reservations.
        nudRB.Value = IIf(IsDBNull(db.Rows(0).Item("Max")), 0, db.Rows(0).Item("Max")) + 1
    End Sub

    ''' <summary>
    ''' Resets the free-text fields and the table number, and makes a new entry default to active
    ''' and not web. nudRB and dtpDatum are left untouched, so btnNoviUnos sets RB separately.
    ''' </summary>
    Public Sub Prazni()
        txtIme.Text = ""
        txtBrojOsoba.Text = ""
        txtEmail.Text = ""
        txtNapomena.Text = ""
        nudStol.Value = 0
        txtTelefon.Text = ""

        chkAktivna.Checked = True
        chkWeb.Checked = False

        btnPosaljiMail.Enabled = False
        btnIspisPotvrde.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs only when PostojiMT reports that MT rows exist. The default MT is read from the
    ''' registry, with "0" as the fallback, and converted through Val and CLng before selection. The
    ''' Kasa list is then loaded for that MT.
    ''' </summary>
    Private Sub frmRezervacije_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If modSmartOffice.PostojiMT = True Then
            cboMT.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            PostaviKasu()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3508, "Mjesta troška nisu definirana."), MLString.ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Loads the Kasa choices from brivovik rows whose mt matches the selected MT. If CLng or the
    ''' query throws, for example when no MT is selected, the error is swallowed and the Kasa combo
    ''' keeps its previous contents.
    ''' </summary>
    Public Sub PostaviKasu()
        Try
            If modSmartOffice.PostojiKasa(CLng(cboMT.SelectedValue)) Then
                cboKasa.DataSource = modSmartOffice.SelectResult("Select BrBrivovik,NazivBrivovik from brivovik where mt=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3510, "Za odabrano mjesto troška ne postoje definirana naplatna mjesta - brivovik."), MLString.ml_string(3509, "Brze tipke"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Checks whether a row with the current MT, Kasa and RB already exists, and runs an UPDATE if
    ''' so or an INSERT otherwise. Changing nudRB to an unused number therefore creates a new
    ''' reservation instead of renumbering the selected one. The free-text fields go in as
    ''' parameters. The table number and the checkboxes are written into the SQL text, with the
    ''' checkboxes as 1 or 0.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        Dim db As DataTable = Nothing
        Dim mycmd As New SqlCommand("", modSmartOffice.myConnection)

        Try
            'provjeri o cemkoji unos
            db = modSmartOffice.SelectResult("Select * from Rezervacije where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and RB=" & nudRB.Value, Nothing, True)

            If db.Rows.Count = 0 Then
                mycmd.CommandText = "INSERT INTO Rezervacije (MT,Kasa,RB,Ime,Email,Telefon,Datum,BrojOsoba,Stol,Napomena,Aktivna,WebRezervacija) VALUES (" & cboMT.SelectedValue & "," & cboKasa.SelectedValue & "," & nudRB.Value & ",@Ime,@Email,@Telefon,@Datum,@BrojOsoba," & nudStol.Value & ",@Napomena," & IIf(chkAktivna.Checked, 1, 0) & "," & IIf(chkWeb.Checked, 1, 0) & ")"
            Else
                mycmd.CommandText = "UPDATE Rezervacije set Ime=@Ime, " & "Email=@Email, " & "Telefon =@Telefon, " & "Datum=@Datum, " & "BrojOsoba=@BrojOsoba, " & "Stol=" & nudStol.Value & ", " & "Napomena=@Napomena, " & "Aktivna=" & IIf(chkAktivna.Checked, 1, 0) & ", " & "WebRezervacija=" & IIf(chkWeb.Checked, 1, 0) & " where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and RB=" & nudRB.Value
            End If

            mycmd.Parameters.AddWithValue("@Ime", txtIme.Text)
            mycmd.Parameters.AddWithValue("@Email", txtEmail.Text)
            mycmd.Parameters.AddWithValue("@Telefon", txtTelefon.Text)
            ' The date is sent as text formatted to the minute, so any seconds in dtpDatum are
            ' dropped.
            mycmd.Parameters.AddWithValue("@Datum", Format(dtpDatum.Value, "yyyy-MM-dd HH:mm"))
            ' BrojOsoba is passed as the raw textbox string, and any conversion to the column type
            ' happens on the server.
            mycmd.Parameters.AddWithValue("@BrojOsoba", txtBrojOsoba.Text)
            mycmd.Parameters.AddWithValue("@Napomena", txtNapomena.Text)

            mycmd.ExecuteNonQuery()
            ' Prikaz disables the mail and print buttons, so they must be re-enabled after it runs
            ' to allow acting on the just-saved reservation.
            Prikaz()

            btnPosaljiMail.Enabled = True
            btnIspisPotvrde.Enabled = True

        Catch ex As Exception
            ' A failed select or save only shows the message. The grid and editors stay as they
            ' were.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End Try
    End Sub

    Private Sub dgvRezervacije_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRezervacije.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies the entered grid row into the editors. Nullable text columns go through
    ''' Convert.ToString, so DBNull becomes an empty string. Any other failing conversion stops the
    ''' copy midway, leaving earlier fields updated and the buttons unchanged.
    ''' </summary>
    Private Sub dgvRezervacije_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRezervacije.RowEnter
        Try
            nudRB.Value = dgvRezervacije.Rows(e.RowIndex).Cells("RB").Value
            txtIme.Text = dgvRezervacije.Rows(e.RowIndex).Cells("Ime").Value
            txtEmail.Text = Convert.ToString(dgvRezervacije.Rows(e.RowIndex).Cells("Email").Value)
            txtTelefon.Text = Convert.ToString(dgvRezervacije.Rows(e.RowIndex).Cells("Telefon").Value)
            dtpDatum.Value = dgvRezervacije.Rows(e.RowIndex).Cells("Datum").Value
            txtBrojOsoba.Text = dgvRezervacije.Rows(e.RowIndex).Cells("BrojOsoba").Value
            nudStol.Value = dgvRezervacije.Rows(e.RowIndex).Cells("Stol").Value
            txtNapomena.Text = Convert.ToString(dgvRezervacije.Rows(e.RowIndex).Cells("Napomena").Value)
            chkAktivna.Checked = dgvRezervacije.Rows(e.RowIndex).Cells("Aktivno").Value
            chkWeb.Checked = dgvRezervacije.Rows(e.RowIndex).Cells("Web").Value

            btnPosaljiMail.Enabled = True
            btnIspisPotvrde.Enabled = True
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Requires permission 281. The delete uses the RB currently in nudRB together with MT and
    ''' Kasa, which is not necessarily the highlighted grid row if the user edited RB.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If modSmartOffice.DozvolaOK(281, modSmartOffice.gUserID, True) = False Then Exit Sub

        Dim mycmd As New SqlCommand("", modSmartOffice.myConnection)

        Try
            mycmd.CommandText = "DELETE FROM Rezervacije  where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and RB=" & nudRB.Value
            mycmd.ExecuteNonQuery()
            Prikaz()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Requires permission 280 and a passing IspravanEmail check. It then pre-fills the default
    ''' frmSendEmail instance and shows it modally. The body combines localized phrases with the
    ''' person count, the date as dd.MM.yyyy, the time as HH:mm and mNazivKorisnika as the
    ''' signature.
    ''' </summary>
    Private Sub btnPosaljiMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosaljiMail.Click
        If modSmartOffice.DozvolaOK(280, modSmartOffice.gUserID, True) = False Then Exit Sub

        If IspravanEmail(txtEmail.Text) = False Then
            modSmartOffice.Poruka(MLString.ml_string(5643, "NEISPRAVNA E-MAIL ADRESA !"))
            Exit Sub
        End If

        frmSendEmail.txtPrima.Text = txtEmail.Text
        frmSendEmail.txtNaslov.Text = MLString.ml_string(5644, "Potvrda rezervacije")
        With frmSendEmail.txtPoruka
            .Text = MLString.ml_string(5645, "Poštovani, ") & vbCrLf & MLString.ml_string(5646, "Potvrđujemo Vašu rezervaciju za ") & txtBrojOsoba.Text & MLString.ml_string(5647, " osobe, dana ") & Format(dtpDatum.Value, "dd.MM.yyyy") & " u " & Format(dtpDatum.Value, "HH:mm") & vbCrLf & MLString.ml_string(5648, "Zahvaljujemo na ukazanom povjerenju,") & vbCrLf & vbCrLf & modSmartOffice.mNazivKorisnika
        End With

        frmSendEmail.ShowDialog()
    End Sub

    Function IspravanEmail(ByVal mTekst As String) As Boolean
        '-------------------------------------------------------------------------------------------------
        'OPIS: Vraća TRUE/FALSE da li je EMail ispravan
        '
        'ULAZI:
        '   mTekst     - tekst koji se provjerava
        'IZLAZI:
        '   IspavanEmail - True (ispravan) / False (neispravan)
        '
        'ver.1.00
        '-------------------------------------------------------------------------------------------------
        If InStr(mTekst, "@") = 0 Then Return False
        If InStr(mTekst, ".") = 0 Then Return False

        Return True

    End Function

    Private Sub btnIspisPotvrde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspisPotvrde.Click

    End Sub

    ''' <summary>
    ''' Copies the current filter choice onto the default frmIspisRezervacija instance, then opens
    ''' it non-modally.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        If rbAktivne.Checked Then
            frmIspisRezervacija.rbAktivne.Checked = True
        ElseIf rbNeaktivne.Checked Then
            frmIspisRezervacija.rbNeaktivne.Checked = True
        Else
            frmIspisRezervacija.rbSve.Checked = True
        End If

        frmIspisRezervacija.Show()
    End Sub

    ''' <summary>
    ''' Sets the form colour from mod_style.postavi_boje after the designer controls exist. It also
    ''' installs MsgBoxLocalizer as the active DevExpress editor localizer, which is a global
    ''' setting affecting every DevExpress editor in the process.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)

        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

End Class
