''' <summary>
''' Closes the open fiscal day (Z with Otvoreno=1) of a cost centre and refreshes the status bar.
''' </summary>
Public Class frmZatvaranjeDana

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmZatvaranjeDana_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' my_mt supplies the cost centres to choose from, and the MT from the registry setting
        ' DefMT is preselected.
        cboMT.DataSource = my_mt()
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        PrikaziStanje()
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        PrikaziStanje()
    End Sub

    Private Sub PrikaziStanje()
        Try
            ' ZBO_Z returning Nothing means the MT has no open day; the close button is then
            ' disabled, so only an existing day can be closed.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                lblStanje.Text = MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")
                btnZatvori.Enabled = False
            Else
                lblStanje.Text = MLString.ml_string(6177, "Fiskalni dan: ") & Format(ZBO_Datum(cboMT.SelectedValue), "dd.MM.yyyy")
                btnZatvori.Enabled = True
            End If
        Catch ex As Exception
            ' On an error the status text is cleared and the button keeps its previous state.
            lblStanje.Text = ""
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnZatvori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZatvori.Click
        ' Permission 198 is required before anything else is checked.
        If DozvolaOK(198, gUserID) = False Then Exit Sub
        If cboMT.SelectedValue Is Nothing Then
            Poruka(MLString.ml_string(4639, "Odaberite mjesto troška.")) : Exit Sub
        End If
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), "ZATVARANJE DANA", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ' False means the update matched no open row, for example when the day was closed
            ' after the status was shown.
            If ZatvoriDan(CInt(cboMT.SelectedValue)) = False Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The status bar and then the form status are refreshed after success and after an error
        ' alike.
        ProvjeriDan()
        PrikaziStanje()
    End Sub

    ''' <summary>
    ''' Closes the open fiscal day of MT with the current time and user. Returns False when the MT
    ''' has no open day.
    ''' </summary>
    Friend Function ZatvoriDan(ByVal MT As Integer) As Boolean
        ' Every row of the MT with Otvoreno=1 is closed in one statement, and the number of
        ' affected rows decides the result.
        Dim cmd As New SqlClient.SqlCommand("UPDATE Z SET Otvoreno=0, DatumZatvaranja=@DatumZatvaranja, UserZatvaranja=@UserZatvaranja WHERE MT=@MT AND Otvoreno=1", myConnection)
        cmd.Parameters.AddWithValue("@MT", MT)
        cmd.Parameters.Add("@DatumZatvaranja", SqlDbType.DateTime).Value = Date.Now
        cmd.Parameters.AddWithValue("@UserZatvaranja", gUserName)
        ' The log entry is written only when at least one row changed.
        If cmd.ExecuteNonQuery() = 0 Then Return False
        LOG(MT, 0, "ZATVARANJE DANA")
        Return True
    End Function

End Class
