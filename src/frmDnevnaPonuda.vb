''' <summary>
''' Daily menu (DnevnaPonuda): for one MT and date, tick which daily-menu articles
''' (Artikli_Dodatno.DnevnaPonuda = 1, ticked in frmArtikliUgo) are offered. Saving replaces that day's rows of the MT.
''' </summary>
Public Class frmDnevnaPonuda

    ''' <summary>
    ''' Stays False while Load binds the combo and sets the date, because both raise
    ''' SelectedIndexChanged or ValueChanged; without it Ucitaj would run before the combo is bound.
    ''' Load then sets it and calls Ucitaj once.
    ''' </summary>
    Private mUcitano As Boolean = False

    Private Sub frmDnevnaPonuda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmDnevnaPonuda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = my_mt()
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        dtpDatum.Value = Date.Today
        mUcitano = True
        Ucitaj()
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        ' Changing the MT reloads the grid, so any ticks not yet saved are dropped.
        If mUcitano Then Ucitaj()
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged
        ' Changing the date reloads the grid the same way and drops unsaved ticks.
        If mUcitano Then Ucitaj()
    End Sub

    ''' <summary>
    ''' Lists the daily-menu articles with a tick for those offered at the chosen MT on the chosen
    ''' day.
    ''' </summary>
    Public Sub Ucitaj()
        Dim dt As DataTable = SelectResult("Select Artikli.ID as IDArtikla, Artikli.Naziv from Artikli inner join Artikli_Dodatno on Artikli_Dodatno.IDArtikla = Artikli.ID where Artikli_Dodatno.DnevnaPonuda=1 order by Artikli.Naziv", Nothing, True)
        ' A new column starts as DBNull in every row, so it is set to False below; Spremi compares
        ' Odabir with True. SetOrdinal(0) shows the tick first.
        dt.Columns.Add("Odabir", GetType(Boolean)).SetOrdinal(0)
        For Each r As DataRow In dt.Rows
            r("Odabir") = False
        Next
        If cboMT.SelectedValue IsNot Nothing Then
            ' The range runs from midnight of the day up to, but not including, midnight of the
            ' next day, so a stored Datum with a time part still counts for its day.
            Dim vcmd As New SqlClient.SqlCommand("Select IDArtikla from DnevnaPonuda where MT=@MT and Datum>=@Od and Datum<@Do", myConnection)
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@Od", Format(dtpDatum.Value.Date, "yyyy-MM-dd"))
            vcmd.Parameters.AddWithValue("@Do", Format(dtpDatum.Value.Date.AddDays(1), "yyyy-MM-dd"))
            Dim dtPonuda As New DataTable
            Dim rdr As SqlClient.SqlDataReader = vcmd.ExecuteReader()
            dtPonuda.Load(rdr)
            rdr.Close()
            For Each r As DataRow In dt.Rows
                ' An article is ticked when its ID appears among that day's offer rows; the filter
                ' is built from the numeric ID.
                If dtPonuda.Select("IDArtikla=" & r("IDArtikla")).Length > 0 Then r("Odabir") = True
            Next
        End If
        ' Marks the ticks set above as the loaded state, so the rows start unchanged.
        dt.AcceptChanges()
        dgv.DataSource = dt
        For Each c As DataGridViewColumn In dgv.Columns
            ' Only the tick column is editable.
            c.ReadOnly = (c.Name <> "Odabir")
        Next
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If Spremi() Then
            ' Reloading shows what was actually stored.
            Ucitaj()
            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
        End If
    End Sub

    ''' <summary>
    ''' Replaces the day's offer of the chosen MT with the ticked articles. No MT chosen is
    ''' refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        If cboMT.SelectedValue Is Nothing Then
            Poruka(ml_string(5194, "ODABERITE MJESTO TROŠKA!"))
            Return False
        End If
        ' Commits a checkbox still in edit, so the last click is counted.
        dgv.EndEdit()
        Dim dt As DataTable = dgv.DataSource
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@Od", Format(dtpDatum.Value.Date, "yyyy-MM-dd"))
            vcmd.Parameters.AddWithValue("@Do", Format(dtpDatum.Value.Date.AddDays(1), "yyyy-MM-dd"))
            ' Every row of that day is removed first, so unticked articles vanish from the offer.
            vcmd.CommandText = "DELETE FROM DnevnaPonuda WHERE MT=@MT and Datum>=@Od and Datum<@Do"
            vcmd.ExecuteNonQuery()
            ' New rows take @Od, midnight of the day, which falls inside the range used by the
            ' delete and by Ucitaj.
            vcmd.CommandText = "INSERT INTO DnevnaPonuda (MT, IDArtikla, Datum) VALUES (@MT, @IDArtikla, @Od)"
            ' The parameter is added once and only its value changes per row, so one command
            ' serves every insert.
            Dim pArtikl As SqlClient.SqlParameter = vcmd.Parameters.Add("@IDArtikla", SqlDbType.BigInt)
            For Each r As DataRow In dt.Rows
                If r("Odabir") = True Then
                    pArtikl.Value = CLng(r("IDArtikla"))
                    vcmd.ExecuteNonQuery()
                End If
            Next
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
