''' <summary>
''' Copies the article conversions (Artikli_Pretvorba) of one cost centre to another, or with
''' "SVA MJESTA TROŠKA" (MT 0) to every other active cost centre. The target's conversions are
''' replaced, not merged.
''' </summary>
Public Class frmKopiranjeArtikliPretvorba

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Sets the DevExpress localizer for all editors, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmKopiranjeArtikliPretvorba_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMTSa.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMTSa.DisplayMember = "NazivMT"
        cboMTSa.ValueMember = "MT"
        ' The source defaults to the cost centre of the per-user setting DefMT.
        cboMTSa.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The row with MT 0 stands for every active cost centre, as in frmArtikli_pretvorba.
        cboMTNa.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        ' UNION removes duplicates, so the SELECT 0 over every MT row adds one single all-centres
        ' row. It is sorted with the others by MT.
        cboMTNa.DisplayMember = "NazivMT"
        cboMTNa.ValueMember = "MT"
    End Sub

    Private Sub frmKopiranjeArtikliPretvorba_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click
        If Not OvaBaza.IsGlavna Then
            ' Master data may only be changed on the main database.
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Application.DoEvents() : Exit Sub
        End If
        If cboMTSa.SelectedValue Is Nothing Or cboMTNa.SelectedValue Is Nothing Then
            Poruka(MLString.ml_string(4639, "Odaberite mjesto troška.")) : Exit Sub
        End If
        ' Copying a cost centre onto itself would delete its rows and then copy from the now empty
        ' set, leaving it with no conversions.
        If CInt(cboMTSa.SelectedValue) = CInt(cboMTNa.SelectedValue) Then
            Poruka(MLString.ml_string(5675, "Zabranjeno kopiranje - isti parametri !")) : Exit Sub
        End If
        ' No is the default button, so pressing Enter does not start the copy.
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4464, "Kopiranje"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ' Errors from KopirajPretvorbu arrive here after its rollback, so nothing has been
            ' changed when the message shows.
            KopirajPretvorbu(CInt(cboMTSa.SelectedValue), CInt(cboMTNa.SelectedValue))
            Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the conversions of MTNa (0 = every other active cost centre) with those of MTSa,
    ''' all in one transaction.
    ''' </summary>
    Friend Sub KopirajPretvorbu(ByVal MTSa As Integer, ByVal MTNa As Integer)
        Dim cilj As New List(Of Integer)
        If MTNa = 0 Then
            ' For the all-centres choice, the source is left out so that its own rows are not
            ' deleted. For example, with active centres 1, 2 and 3 and source 2, the targets are 1
            ' and 3. This list is read before the transaction starts.
            Dim cmdMT As New SqlClient.SqlCommand("SELECT MT from MT where Aktivan=1 and MT<>@MTSa order by MT", myConnection)
            cmdMT.Parameters.AddWithValue("@MTSa", MTSa)
            Dim dtMT As New DataTable
            dtMT.Load(cmdMT.ExecuteReader())
            For Each r As DataRow In dtMT.Rows
                cilj.Add(CInt(r("MT")))
            Next
        Else
            cilj.Add(MTNa)
        End If

        Dim tr As SqlClient.SqlTransaction = myConnection.BeginTransaction()
        Try
            ' One command is reused for every target. Only @MTNa and the text change per step.
            Dim cmd As New SqlClient.SqlCommand("", myConnection, tr)
            cmd.Parameters.AddWithValue("@MTSa", MTSa)
            cmd.Parameters.Add("@MTNa", SqlDbType.Int)
            For Each mt As Integer In cilj
                cmd.Parameters("@MTNa").Value = mt
                ' The target's rows are deleted first, so the copy replaces them. Rows that exist
                ' only in the target are lost.
                cmd.CommandText = "DELETE FROM Artikli_Pretvorba WHERE MT=@MTNa"
                cmd.ExecuteNonQuery()
                ' The source rows are copied with MT set to the target, keeping the article pair
                ' as it is.
                cmd.CommandText = "INSERT INTO Artikli_Pretvorba (MT, IDArtikla, IDArtiklaUlaz) SELECT @MTNa, IDArtikla, IDArtiklaUlaz FROM Artikli_Pretvorba WHERE MT=@MTSa"
                cmd.ExecuteNonQuery()
            Next
            ' Commit happens only after every target is done. Any failure undoes all targets and
            ' is rethrown to the caller.
            tr.Commit()
        Catch
            tr.Rollback()
            Throw
        End Try
    End Sub

End Class
