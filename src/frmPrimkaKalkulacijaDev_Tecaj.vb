''' <summary>
''' Exchange rates per country for one calculation (KalkulacijeG_Tecaj, keyed by the calculation
''' ID and IDDRZAVE). The calculation screens read them in PostaviValutu.
''' </summary>
Public Class frmPrimkaKalkulacijaDev_Tecaj

    ''' <summary>
    ''' Set once in the constructor and used as the calculation ID in every query and command here,
    ''' so the form only ever reads and writes rates of that one calculation.
    ''' </summary>
    Private mIDKalk As Long

    Private Sub frmPrimkaKalkulacijaDev_Tecaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmPrimkaKalkulacijaDev_Tecaj_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each country shows as its name with its currency in parentheses, while SelectedValue
        ' carries Drzave.ID, which Spremi and btnBrisi_Click send as IDDRZAVE.
        cboDrzava.DataSource = SelectResult("Select ID, Drzava + ' (' + Moneta + ')' as Naziv from Drzave order by Drzava", Nothing, True)
        cboDrzava.DisplayMember = "Naziv"
        cboDrzava.ValueMember = "ID"
        Ucitaj()
    End Sub

    Private Sub Ucitaj()
        ' The LEFT JOIN keeps rate rows whose country is missing from Drzave, with empty name and
        ' currency. The grid's IDDRZAVE and tecaj columns are read back in dgv_CellClick.
        dgv.DataSource = SelectResult("Select KalkulacijeG_Tecaj.IDDRZAVE, Drzave.Drzava, Drzave.Moneta, KalkulacijeG_Tecaj.tecaj from KalkulacijeG_Tecaj left join Drzave on KalkulacijeG_Tecaj.IDDRZAVE = Drzave.ID where KalkulacijeG_Tecaj.ID = " & mIDKalk & " order by Drzave.Drzava", Nothing, True)
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' Clicking an empty grid, or clicking with no whole row selected, leaves the editors
        ' unchanged.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        ' Copying the row into the editors means Spremi then rewrites the same country and
        ' btnBrisi_Click deletes it.
        cboDrzava.SelectedValue = dgv.SelectedRows(0).Cells("IDDRZAVE").Value
        nudTecaj.Value = dgv.SelectedRows(0).Cells("tecaj").Value
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If Spremi() Then
            Ucitaj()
            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
        End If
    End Sub

    ''' <summary>
    ''' Writes the rate of the chosen country for this calculation, replacing the one it had.
    ''' No country or a zero rate is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        If cboDrzava.SelectedValue Is Nothing Then
            Poruka("ODABERITE DRŽAVU !")
            Return False
        End If
        If nudTecaj.Value = 0 Then
            Poruka("UPIŠITE TEČAJ !")
            nudTecaj.Focus()
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@ID", mIDKalk)
            vcmd.Parameters.AddWithValue("@IDDRZAVE", CInt(cboDrzava.SelectedValue))
            vcmd.Parameters.AddWithValue("@tecaj", nudTecaj.Value)
            ' Deleting before inserting keeps at most one row per calculation and country, so
            ' saving the same country twice changes its rate instead of adding a row.
            vcmd.CommandText = "DELETE FROM KalkulacijeG_Tecaj WHERE ID=@ID and IDDRZAVE=@IDDRZAVE; INSERT INTO KalkulacijeG_Tecaj (ID, IDDRZAVE, tecaj) VALUES (@ID, @IDDRZAVE, @tecaj)"
            vcmd.ExecuteNonQuery()
            ' True makes btnSpremi_Click reload the grid and confirm the save.
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' The country to delete comes from the combo, not from the grid, so it is whichever
        ' country is currently chosen there.
        If cboDrzava.SelectedValue Is Nothing Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM KalkulacijeG_Tecaj WHERE ID=@ID and IDDRZAVE=@IDDRZAVE", myConnection)
            vcmd.Parameters.AddWithValue("@ID", mIDKalk)
            vcmd.Parameters.AddWithValue("@IDDRZAVE", CInt(cboDrzava.SelectedValue))
            vcmd.ExecuteNonQuery()
            Ucitaj()
            ' Resetting the rate to 0 means an immediate save is refused until a new rate is
            ' entered.
            nudTecaj.Value = 0
            Poruka(ml_string(3824, "PODATAK USPJEŠNO OBRISAN"))
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New(ByVal IDKalk As Long)
        InitializeComponent()
        ' This must be set before Load runs, because Load calls Ucitaj, which filters on it.
        mIDKalk = IDKalk
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this replaces the localizer for the
        ' whole application, not only for this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
