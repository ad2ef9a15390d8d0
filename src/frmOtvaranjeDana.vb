''' <summary>
''' Opens the fiscal day of a cost centre: a new row in Z (the next Z number of the MT,
''' Otvoreno=1) when none is open. The prepared prices valid on that day are then activated for
''' all registers (AktivirajCjenik with OtvaranjeDana) and the status bar is refreshed.
''' </summary>
Public Class frmOtvaranjeDana

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmOtvaranjeDana_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = my_mt()
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        dtpDatum.Value = Date.Today
        PrikaziStanje()
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        PrikaziStanje()
    End Sub

    ''' <summary>
    ''' Shows whether the chosen cost centre has an open fiscal day, the way ProvjeriDan does.
    ''' </summary>
    Private Sub PrikaziStanje()
        Try
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                lblStanje.Text = MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")
                btnOtvori.Enabled = True
            Else
                lblStanje.Text = MLString.ml_string(6177, "Fiskalni dan: ") & Format(ZBO_Datum(cboMT.SelectedValue), "dd.MM.yyyy")
                btnOtvori.Enabled = False
            End If
        Catch ex As Exception
            lblStanje.Text = ""
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnOtvori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtvori.Click
        If DozvolaOK(197, gUserID) = False Then Exit Sub
        If cboMT.SelectedValue Is Nothing Then
            Poruka(MLString.ml_string(4639, "Odaberite mjesto troška.")) : Exit Sub
        End If
        Dim mMT As Integer = CInt(cboMT.SelectedValue)
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), "OTVARANJE DANA", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            If OtvoriDan(mMT, dtpDatum.Value.Date) = False Then
                ' Another user opened it in the meantime.
                PrikaziStanje()
                Exit Sub
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ProvjeriDan()
        ' The prepared prices that are valid on the day just opened go live on every register.
        Using frm As New frmPristigliPodaci
            frm.AktivirajCjenik(mMT, 0, OtvaranjeDana:=True)
        End Using
        PrikaziStanje()
        Poruka(MLString.ml_string(6177, "Fiskalni dan: ") & Format(dtpDatum.Value, "dd.MM.yyyy"))
    End Sub

    ''' <summary>
    ''' Opens the fiscal day Datum for MT with the next Z number of that MT. Returns False, and
    ''' writes nothing, when the MT already has an open day.
    ''' </summary>
    Friend Function OtvoriDan(ByVal MT As Integer, ByVal Datum As Date) As Boolean
        Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM Z WHERE MT=@MT AND Otvoreno=1", myConnection)
        cmd.Parameters.AddWithValue("@MT", MT)
        If CInt(cmd.ExecuteScalar()) > 0 Then Return False

        cmd.CommandText = "INSERT INTO Z (Z, MT, Datum, DatumOtvaranja, DatumZatvaranja, Otvoreno, UserOtvaranja, UserZatvaranja, Godina) " &
                          "SELECT ISNULL(MAX(Z), 0) + 1, @MT, @Datum, @DatumOtvaranja, @DatumZatvaranja, 1, @UserOtvaranja, '', @Godina FROM Z WHERE MT=@MT"
        cmd.Parameters.Add("@Datum", SqlDbType.DateTime).Value = Datum.Date
        cmd.Parameters.Add("@DatumOtvaranja", SqlDbType.DateTime).Value = Date.Now
        ' A day not yet closed carries 1900-01-01, as the import from Access writes it.
        cmd.Parameters.Add("@DatumZatvaranja", SqlDbType.DateTime).Value = DateSerial(1900, 1, 1)
        cmd.Parameters.AddWithValue("@UserOtvaranja", gUserName)
        cmd.Parameters.AddWithValue("@Godina", Datum.Year)
        cmd.ExecuteNonQuery()

        LOG(MT, 0, "OTVARANJE DANA: " & Format(Datum, "dd.MM.yyyy"))
        Return True
    End Function

End Class
