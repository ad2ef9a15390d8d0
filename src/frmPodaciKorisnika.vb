''' <summary>
''' The user's company data in the central Config row, which InitGlavneForme reads at start
''' (name, address, phones, registration numbers, bank accounts, e-mail). Saving also refreshes
''' the values the running program holds.
''' </summary>
Public Class frmPodaciKorisnika

    ''' <summary>
    ''' Escape closes the form without saving, so any edits not yet saved with btnSpremi are
    ''' dropped.
    ''' </summary>
    Private Sub frmPodaciKorisnika_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmPodaciKorisnika_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ucitaj()
    End Sub

    ''' <summary>
    ''' Fills the fields from the first row Config returns; the query has no filter, so any further
    ''' rows are ignored.
    ''' </summary>
    Private Sub Ucitaj()
        Dim dt As DataTable = SelectResult("Select NazivKorisnika, Adresa, KucniBroj, Mjesto, Tel1, Tel2, Fax, MB, PB, EmailAdresa, SMTPServerPORT, Ziro, Iban, Swift, Iban2, Swift2, Iban3, Swift3, EORI, NadleznaPU from Config", Nothing, True)
        ' When the read gives Nothing or no rows, every field keeps its designer value and no
        ' error is shown.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        With dt.Rows(0)
            ' Concatenating with "" turns a DBNull column into an empty string, so a missing value
            ' shows as a blank field instead of throwing.
            txtNazivKorisnika.Text = "" & .Item("NazivKorisnika")
            txtAdresa.Text = "" & .Item("Adresa")
            txtKucniBroj.Text = "" & .Item("KucniBroj")
            txtMjesto.Text = "" & .Item("Mjesto")
            txtTel1.Text = "" & .Item("Tel1")
            txtTel2.Text = "" & .Item("Tel2")
            txtFax.Text = "" & .Item("Fax")
            txtMB.Text = "" & .Item("MB")
            txtPB.Text = "" & .Item("PB")
            txtEmailAdresa.Text = "" & .Item("EmailAdresa")
            ' The port is the one numeric field, so it cannot use the "" trick; a DBNull port
            ' leaves the control's current value, which Spremi will later write back.
            If Not IsDBNull(.Item("SMTPServerPORT")) Then nudSMTPServerPORT.Value = .Item("SMTPServerPORT")
            txtZiro.Text = "" & .Item("Ziro")
            txtIban.Text = "" & .Item("Iban")
            txtSwift.Text = "" & .Item("Swift")
            txtIban2.Text = "" & .Item("Iban2")
            txtSwift2.Text = "" & .Item("Swift2")
            txtIban3.Text = "" & .Item("Iban3")
            txtSwift3.Text = "" & .Item("Swift3")
            txtEori.Text = "" & .Item("EORI")
            txtNadleznaPU.Text = "" & .Item("NadleznaPU")
        End With
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' The check comes before any validation, so on a database that is not the main one nothing
        ' is validated and nothing is written.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If Spremi() Then Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Updates the Config row and the program's copies of these values. An empty company name is
    ''' refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        ' Trim makes a name made only of spaces count as empty.
        If Trim(txtNazivKorisnika.Text) = "" Then
            Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
            txtNazivKorisnika.Focus()
            Return False
        End If
        ' The parameters are added before CommandText is set; ExecuteNonQuery uses both, so the
        ' order does not matter.
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@NazivKorisnika", Trim(txtNazivKorisnika.Text))
            vcmd.Parameters.AddWithValue("@Adresa", Trim(txtAdresa.Text))
            vcmd.Parameters.AddWithValue("@KucniBroj", Trim(txtKucniBroj.Text))
            vcmd.Parameters.AddWithValue("@Mjesto", Trim(txtMjesto.Text))
            vcmd.Parameters.AddWithValue("@Tel1", Trim(txtTel1.Text))
            vcmd.Parameters.AddWithValue("@Tel2", Trim(txtTel2.Text))
            vcmd.Parameters.AddWithValue("@Fax", Trim(txtFax.Text))
            vcmd.Parameters.AddWithValue("@MB", Trim(txtMB.Text))
            vcmd.Parameters.AddWithValue("@PB", Trim(txtPB.Text))
            vcmd.Parameters.AddWithValue("@EmailAdresa", Trim(txtEmailAdresa.Text))
            ' CInt rounds any fraction in the control's value to the nearest whole number, with
            ' halves going to the even one.
            vcmd.Parameters.AddWithValue("@SMTPServerPORT", CInt(nudSMTPServerPORT.Value))
            vcmd.Parameters.AddWithValue("@Ziro", Trim(txtZiro.Text))
            vcmd.Parameters.AddWithValue("@Iban", Trim(txtIban.Text))
            vcmd.Parameters.AddWithValue("@Swift", Trim(txtSwift.Text))
            vcmd.Parameters.AddWithValue("@Iban2", Trim(txtIban2.Text))
            vcmd.Parameters.AddWithValue("@Swift2", Trim(txtSwift2.Text))
            vcmd.Parameters.AddWithValue("@Iban3", Trim(txtIban3.Text))
            vcmd.Parameters.AddWithValue("@Swift3", Trim(txtSwift3.Text))
            vcmd.Parameters.AddWithValue("@EORI", Trim(txtEori.Text))
            vcmd.Parameters.AddWithValue("@NadleznaPU", Trim(txtNadleznaPU.Text))
            ' The UPDATE has no WHERE clause, so every Config row gets these values.
            vcmd.CommandText = "UPDATE Config SET NazivKorisnika=@NazivKorisnika, Adresa=@Adresa, KucniBroj=@KucniBroj, Mjesto=@Mjesto, Tel1=@Tel1, Tel2=@Tel2, Fax=@Fax, MB=@MB, PB=@PB, " & _
                               "EmailAdresa=@EmailAdresa, SMTPServerPORT=@SMTPServerPORT, Ziro=@Ziro, Iban=@Iban, Swift=@Swift, Iban2=@Iban2, Swift2=@Swift2, Iban3=@Iban3, Swift3=@Swift3, EORI=@EORI, NadleznaPU=@NadleznaPU"
            vcmd.ExecuteNonQuery()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returning here skips the assignments below, so the program's copies change only
            ' after the database write succeeds.
            Return False
        End Try

        ' The same values InitGlavneForme takes from Config at start.
        mNazivKorisnika = Trim(txtNazivKorisnika.Text)
        mAdresaKorisnika = Trim(txtAdresa.Text)
        mKucniBrojKorisnika = Trim(txtKucniBroj.Text)
        mMjestoKorisnika = Trim(txtMjesto.Text)
        ' Both phones are joined with three spaces, even when one is blank; "01 111" and "" give
        ' "01 111   ".
        mTelefon = Trim(txtTel1.Text) & "   " & Trim(txtTel2.Text)
        mFax = Trim(txtFax.Text)
        mZiro = Trim(txtZiro.Text)
        mMB = Trim(txtMB.Text)
        ' The PB field is kept in mOIB.
        mOIB = Trim(txtPB.Text)
        mIban = Trim(txtIban.Text)
        mSwift = Trim(txtSwift.Text)
        mIban2 = Trim(txtIban2.Text)
        mSwift2 = Trim(txtSwift2.Text)
        mIban3 = Trim(txtIban3.Text)
        mSwift3 = Trim(txtSwift3.Text)
        mEori = Trim(txtEori.Text)
        mEmailAdresa = Trim(txtEmailAdresa.Text)
        ' The same CInt conversion is used here as for the saved parameter, so the running value
        ' matches the stored one.
        mSMTPServerPORT = CInt(nudSMTPServerPORT.Value)
        Return True
    End Function

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The colours and the localizer are set after InitializeComponent, because the controls must
    ''' exist first. Localizer.Active is set for all DevExpress editors, not just this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
