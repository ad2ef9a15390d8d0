''' <summary>
''' Locking a business period (Lock): documents of an MT dated up to the lock date can no longer be
''' changed (PostojiLock). Locks the way frmSyncDB's ZalokajPeriod does, on the open database.
''' </summary>
Public Class frmLock

    ' RB of the lock row picked in the grid; 0 when none.
    Private mRB As Long = 0

    Private Sub frmLock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Unlike the log view, no blank row is added, so an MT is selected whenever the list has
        ' rows.
        cboMT.DataSource = my_mt()
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        dtpLockDatum.Value = Date.Today
        Ucitaj()
    End Sub

    Private Sub Ucitaj()
        ' The reload can remove the picked row, so the pick is cleared. A delete then needs a new
        ' click in the grid.
        mRB = 0
        ' The left join keeps locks whose MT has no row in the MT table; they show an empty
        ' NazivMT. The newest lock date is listed first.
        dgv.DataSource = SelectResult("Select Lock.RB, Lock.MT, MT.NazivMT, Lock.LockDatum, Lock.DatumZakljucivanja, Lock.UserZakljucivanja from Lock left join MT on Lock.MT = MT.MT order by Lock.LockDatum desc", Nothing, True)
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' SelectedRows holds rows only when whole rows are selected. If nothing is selected, mRB
        ' keeps its previous value.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        mRB = dgv.SelectedRows(0).Cells("RB").Value
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' The list is reloaded and success is shown only when Zakljucaj returns True. It reports
        ' its own refusals and errors.
        If Zakljucaj() Then
            Ucitaj()
            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
        End If
    End Sub

    ''' <summary>
    ''' Locks the chosen MT up to the end of the chosen day and logs it. No MT chosen, or a day that
    ''' is already locked, is refused.
    ''' </summary>
    Public Function Zakljucaj() As Boolean
        If cboMT.SelectedValue Is Nothing Then
            Poruka(ml_string(5194, "ODABERITE MJESTO TROŠKA!"))
            Return False
        End If
        Dim MT As Long = CLng(cboMT.SelectedValue)
        ' Only the date part is passed, so the time of day in the picker does not affect the
        ' check.
        If PostojiLock(dtpLockDatum.Value.Date, MT) Then
            Poruka(Format(dtpLockDatum.Value, "dd.MM.yyyy") & ml_string(3338, " PERIOD JE ZAKLJUČAN !"))
            Return False
        End If
        Dim cmdLock As New SqlClient.SqlCommand("", myConnection)
        Try
            cmdLock.CommandText = "INSERT INTO Lock (MT,DatumZakljucivanja,UserZakljucivanja,LockDatum) Values (@MT,@DatumZakljucivanja,@UserZakljucivanja,@LockDatum)"
            cmdLock.Parameters.AddWithValue("@MT", MT)
            ' The moment of locking is taken from the local clock and sent as text.
            cmdLock.Parameters.AddWithValue("@DatumZakljucivanja", Format(Now, "yyyy-MM-dd HH:mm:ss"))
            ' Concatenating with an empty string turns Nothing into "", so the user parameter is
            ' never null.
            cmdLock.Parameters.AddWithValue("@UserZakljucivanja", "" & gUserName)
            ' The lock covers the whole chosen day.
            cmdLock.Parameters.AddWithValue("@LockDatum", Format(dtpLockDatum.Value, "yyyy-MM-dd 23:59:59"))
            cmdLock.ExecuteNonQuery()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        ' The log entry is written only after the insert succeeded. A refused or failed lock
        ' leaves no log entry.
        LOG(MT, 0, ml_string(4467, "ZAKLJUČAVANJE POSLOVNOG PERIODA: ") & Format(dtpLockDatum.Value, "dd.MM.yyyy"))
        Return True
    End Function

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' With no row picked (mRB is 0 at start and after every reload) the click does nothing.
        If mRB = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' The row is deleted by its RB alone, without checking MT or date.
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM Lock WHERE RB=@RB", myConnection)
            vcmd.Parameters.AddWithValue("@RB", mRB)
            vcmd.ExecuteNonQuery()
            ' The reload clears mRB, so the same RB cannot be deleted twice without a new pick.
            Ucitaj()
            Poruka(ml_string(3824, "PODATAK USPJEŠNO OBRISAN"))
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
