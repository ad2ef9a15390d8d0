''' <summary>
''' Check of the menu items sold (MPRStavke of articles of Vrsta 4) against their menu rows
''' (MPRMenu): lists those with no menu rows, or with rows of another menu, at the location in the
''' date range. Ispravi rebuilds the rows of the listed items from the menu designer through
''' frmGeneriranjeMprMenu.Generiraj.
''' </summary>
Public Class frmKontrolaMPRMenuMPRStavke

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
    End Sub

    ''' <summary>
    ''' The cost centre list comes from MT. The default is the per-user setting DefMT, and a missing
    ''' setting reads as "0".
    ''' </summary>
    Private Sub frmKontrolaMPRMenuMPRStavke_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' The range defaults to the first day of the current month through today.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = Date.Now.Date
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnKontrola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKontrola.Click
        ' The check runs only when a cost centre is chosen, so that the CLng below gets a number.
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        dgvKontrola.DataSource = Kontrola(CLng(cboMT.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value)
    End Sub

    ''' <summary>
    ''' The menu items of the range whose menu rows are missing or belong to another menu.
    ''' </summary>
    Friend Shared Function Kontrola(ByVal mMT As Long, ByVal mDatumOd As Date, ByVal mDatumDo As Date) As DataTable
        ' Items are taken from receipts of the chosen cost centre in the range whose article has
        ' Vrsta 4. An item is kept when it has no MPRMenu rows at all (BrojStavkiMenu 0), or when
        ' at least one of its rows has an IDMenu other than the item's article. For example, an
        ' item with 3 menu rows, one of them of another menu, is listed with BrojStavkiMenu 3.
        Dim cmd As New SqlClient.SqlCommand("Select g.ID, s.BrStavke, g.Datum, g.Kasa, g.BrRacuna, s.IDArtikla, a.Naziv as NazivArtikla, s.Kolicina, " & _
                                            " (Select count(*) from MPRMenu m where m.ID = s.ID and m.BrStavke = s.BrStavke) as BrojStavkiMenu " & _
                                            " from MPRStavke s inner join MPRGlava g on g.ID = s.ID inner join Artikli a on a.ID = s.IDArtikla " & _
                                            " where g.MT=@MT and g.Datum between @Od and @Do and a.Vrsta=4 " & _
                                            " and (not exists (Select * from MPRMenu m where m.ID = s.ID and m.BrStavke = s.BrStavke) " & _
                                            "      or exists (Select * from MPRMenu m where m.ID = s.ID and m.BrStavke = s.BrStavke and m.IDMenu <> s.IDArtikla)) " & _
                                            " order by g.Datum, g.ID, s.BrStavke", myConnection)
        cmd.Parameters.AddWithValue("@MT", mMT)
        cmd.Parameters.AddWithValue("@Od", mDatumOd.Date)
        ' The end is moved to the last second of the end day, so that BETWEEN includes receipts
        ' timed during that day. The start is cut to midnight by .Date.
        cmd.Parameters.AddWithValue("@Do", mDatumDo.Date.AddDays(1).AddSeconds(-1))
        Dim dt As New DataTable
        ' The command needs myConnection to be open already. The reader is consumed fully by
        ' DataTable.Load.
        dt.Load(cmd.ExecuteReader())
        Return dt
    End Function

    Private Sub btnIspravi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspravi.Click
        Dim dt As DataTable = TryCast(dgvKontrola.DataSource, DataTable)
        ' Ispravi works only on rows that a previous check put in the grid.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        ' Only the start date of the range is checked against the locked period.
        If PostojiLock(dtpDatumOd.Value, CLng(cboMT.SelectedValue)) Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' The listed rows are handed over, so the rebuild is limited to the items the check
            ' found.
            frmGeneriranjeMprMenu.Generiraj(CLng(cboMT.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value, True, dt)
            LOG(cboMT.SelectedValue, 0, "ISPRAVAK MPRMenu " & Format(dtpDatumOd.Value, "dd.MM.yyyy") & " - " & Format(dtpDatumDo.Value, "dd.MM.yyyy"))
            ' Re-running the check shows what is still wrong. If Generiraj throws, both the log
            ' entry and the refresh are skipped.
            btnKontrola_Click(sender, e)
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
