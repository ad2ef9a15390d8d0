''' <summary>
''' Orderman handheld terminals (Orderman): the serial number, the MT and register it belongs to,
''' and the init flags the POS reads (PotrebanInit is also set by the master-data screens).
''' </summary>
Public Class frmOrdermanSetup

    Private Sub frmOrdermanSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmOrdermanSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The MT combo shows NazivMT and holds the MT number, which Spremi writes as @MT.
        cboMT.DataSource = my_mt()
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The grid is filled first, then the entry fields are reset for a new terminal.
        Ucitaj()
        Postavi()
    End Sub

    Private Sub Ucitaj()
        ' Ordered by ID, which the insert takes from SCOPE_IDENTITY, so terminals are listed in
        ' insertion order.
        dgv.DataSource = SelectResult("Select ID, SerijskiBroj, MT, BrBrivovik, PodBrBrivovik, HardInit, PotrebanInit, POSRAW from Orderman order by ID", Nothing, True)
    End Sub

    Private Sub Postavi()
        ' nudID of 0 marks a new terminal. Spremi inserts while it is 0 and updates otherwise, so
        ' clearing it switches the form back to insert mode.
        nudID.Value = 0
        nudSerijskiBroj.Value = 0
        nudBrBrivovik.Value = 0
        nudPodBrBrivovik.Value = 0
        chkHardInit.Checked = True
        chkPotrebanInit.Checked = True
        chkPOSRAW.Checked = True
        nudSerijskiBroj.Focus()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' Each grid value is assigned straight to a control. A value the control cannot take, such
        ' as a NULL, throws, and the empty Catch leaves the fields partly filled.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        Try
            With dgv.SelectedRows(0)
                nudID.Value = .Cells("ID").Value
                nudSerijskiBroj.Value = .Cells("SerijskiBroj").Value
                cboMT.SelectedValue = .Cells("MT").Value
                nudBrBrivovik.Value = .Cells("BrBrivovik").Value
                nudPodBrBrivovik.Value = .Cells("PodBrBrivovik").Value
                chkHardInit.Checked = .Cells("HardInit").Value
                chkPotrebanInit.Checked = .Cells("PotrebanInit").Value
                chkPOSRAW.Checked = .Cells("POSRAW").Value
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' On failure Spremi has already shown the message, and the fields keep their values for
        ' correction.
        If Not Spremi() Then Exit Sub
        Ucitaj()
        Postavi()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Inserts the terminal when the ID is 0 (ID is an identity), otherwise updates it. A zero
    ''' serial number or no MT is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        If nudSerijskiBroj.Value = 0 Then
            Poruka("UPIŠITE SERIJSKI BROJ !")
            nudSerijskiBroj.Focus()
            Return False
        End If
        ' SelectedValue is Nothing when the MT list is empty or nothing is chosen.
        If cboMT.SelectedValue Is Nothing Then
            Poruka(ml_string(5194, "ODABERITE MJESTO TROŠKA!"))
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            ' Up-down values are Decimal, so they are converted before binding. HardInit and
            ' POSRAW are bound as Boolean, and PotrebanInit as 1 or 0.
            vcmd.Parameters.AddWithValue("@SerijskiBroj", CLng(nudSerijskiBroj.Value))
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@BrBrivovik", CInt(nudBrBrivovik.Value))
            vcmd.Parameters.AddWithValue("@PodBrBrivovik", CInt(nudPodBrBrivovik.Value))
            vcmd.Parameters.AddWithValue("@HardInit", chkHardInit.Checked)
            vcmd.Parameters.AddWithValue("@PotrebanInit", IIf(chkPotrebanInit.Checked, 1, 0))
            vcmd.Parameters.AddWithValue("@POSRAW", chkPOSRAW.Checked)
            If nudID.Value = 0 Then
                vcmd.CommandText = "INSERT INTO Orderman (SerijskiBroj, MT, BrBrivovik, PodBrBrivovik, HardInit, PotrebanInit, POSRAW) VALUES (@SerijskiBroj, @MT, @BrBrivovik, @PodBrBrivovik, @HardInit, @PotrebanInit, @POSRAW); SELECT SCOPE_IDENTITY()"
                ' The new ID goes into nudID, so calling Spremi again on the same entry updates
                ' this row instead of inserting a duplicate.
                nudID.Value = CLng(vcmd.ExecuteScalar())
            Else
                ' @ID is added only on the update path, because the insert does not use it.
                vcmd.Parameters.AddWithValue("@ID", CLng(nudID.Value))
                vcmd.CommandText = "UPDATE Orderman SET SerijskiBroj=@SerijskiBroj, MT=@MT, BrBrivovik=@BrBrivovik, PodBrBrivovik=@PodBrBrivovik, HardInit=@HardInit, PotrebanInit=@PotrebanInit, POSRAW=@POSRAW WHERE ID=@ID"
                vcmd.ExecuteNonQuery()
            End If
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' There is nothing to delete until a saved terminal has been loaded from the grid.
        If nudID.Value = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM Orderman WHERE ID=@ID", myConnection)
            vcmd.Parameters.AddWithValue("@ID", CLng(nudID.Value))
            vcmd.ExecuteNonQuery()
            ' Reloading and resetting after the delete puts nudID back to 0, so the removed ID
            ' cannot be saved over.
            Ucitaj()
            Postavi()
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
