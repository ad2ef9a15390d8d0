' Shows either cancelling retail receipts or grouped orders for one cost centre and date range,
' and opens the lines of the current row in a modal detail form. The caption is the only switch:
' btnPrikazi picks Narudzbe or StornoRacuni through PregledNarudzbi, and btnStavke passes the same
' flag to Stavke so the detail reads the same table as the list. Both list queries run through
' Upit on the shared myConnection.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' One screen for two lists, told apart by the caption the main window sets before Show:
''' "PREGLED STORNO RAČUNA" lists the cancelling retail receipts (MPRGlava with a StornoVezaID or
''' a Storno amount), "PREGLED NARUDŽBI" the orders (Narudzbe, one row per order number). Stavke
''' opens the lines of the chosen row in frmPregledStornoRacunaStavke.
''' </summary>
Public Class frmPregledStornoRacuna

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>True when the main window opened the screen as the order list.</summary>
    Private ReadOnly Property PregledNarudzbi As Boolean
        Get
            ' The comparison is with the translated text, so the caller must set the caption from
            ' the same ml_string entry; any other caption, including one from a different id,
            ' makes the screen behave as the receipt list.
            Return Me.Text = ml_string(5901, "PREGLED NARUDŽBI")
        End Get
    End Property

    Private Sub frmPregledStornoRacuna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The UNION adds one row with MT 0 for all cost centres, which the list queries read as no
        ' filter. UNION also removes the duplicates the per-row literal would produce, and ORDER
        ' BY MT puts 0 first when real codes are positive.
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    ''' <summary>The shared instance changes its list with its caption, so the old rows go.</summary>
    Private Sub frmPregledStornoRacuna_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        dgv.DataSource = Nothing
    End Sub

    ''' <summary>Cancelling receipts of the period; MT 0 means all.</summary>
    Public Shared Function StornoRacuni(ByVal MT As Long, ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        Return Upit("Select rg.ID, rg.MT, rg.Kasa, rg.BrRacuna, rg.Datum, o.ImeOperatera as Operater, " & _
            "(Select SUM(rs.Iznos) from MPRStavke rs where rs.ID=rg.ID) as Iznos, rg.StornoVezaID " & _
            "from MPRGlava rg left join Operateri o on rg.Operater=o.ID " & _
            "where (rg.StornoVezaID<>0 or rg.Storno<>0) and (rg.MT=@MT or @MT=0) and rg.Datum between @Od and @Do order by rg.Datum", MT, DatumOd, DatumDo)
    End Function

    ''' <summary>Orders of the period, one row per cost centre, till and order number.</summary>
    Public Shared Function Narudzbe(ByVal MT As Long, ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        ' Narudzbe holds one row per line, so grouping folds an order's lines into one row: the
        ' earliest Vrijeme becomes Datum, the summed Kolicina × Cijena becomes Iznos, and MAX
        ' picks one operator name. BrojNarudzbe is returned as both ID and BrRacuna so the grid
        ' and btnStavke read the same column names in both lists. Stol is grouped too, so an order
        ' whose lines carry different tables gives one row per table.
        Return Upit("Select n.BrojNarudzbe as ID, n.MT, n.Kasa, n.BrojNarudzbe as BrRacuna, MIN(n.Vrijeme) as Datum, MAX(o.ImeOperatera) as Operater, " & _
            "n.Stol, SUM(n.Kolicina*n.Cijena) as Iznos from Narudzbe n left join Operateri o on n.Operater=o.ID " & _
            "where (n.MT=@MT or @MT=0) and n.Vrijeme between @Od and @Do group by n.MT, n.Kasa, n.BrojNarudzbe, n.Stol order by MIN(n.Vrijeme)", MT, DatumOd, DatumDo)
    End Function

    Private Shared Function Upit(ByVal sql As String, ByVal MT As Long, ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        Dim cmd As New SqlCommand(sql, myConnection)
        cmd.Parameters.Add("@MT", SqlDbType.BigInt).Value = MT
        ' The time parts of the pickers are dropped, so the range covers whole days. For example,
        ' DatumDo on the 31st becomes the 31st at 23:59:59 for BETWEEN.
        cmd.Parameters.Add("@Od", SqlDbType.DateTime).Value = DatumOd.Date
        cmd.Parameters.Add("@Do", SqlDbType.DateTime).Value = DatumDo.Date.AddDays(1).AddSeconds(-1)
        Dim dt As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        Return dt
    End Function

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            Dim dt As DataTable
            If PregledNarudzbi Then
                dt = Narudzbe(CLng(cboMT.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value)
            Else
                dt = StornoRacuni(CLng(cboMT.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value)
            End If
            ' The new table is bound even when it is empty, so rows from an earlier search do not
            ' stay behind the no-data message.
            dgv.DataSource = dt
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The lines of one receipt (MPRStavke) or one order (Narudzbe) as frmPregledStornoRacunaStavke shows them.</summary>
    Public Shared Function Stavke(ByVal Narudzba As Boolean, ByVal ID As Long, ByVal MT As Long, ByVal Kasa As Long) As DataTable
        Dim cmd As SqlCommand
        If Narudzba Then
            ' Columns are aliased to the names the receipt query returns. Iznos is Kolicina ×
            ' Cijena, the same product Narudzbe sums, so the lines add up to the order's Iznos in
            ' the list.
            cmd = New SqlCommand("Select BrStavke, Naziv as NazivArtikla, Kolicina, Cijena as MPC, Popust, Kolicina*Cijena as Iznos from Narudzbe " & _
                                 "where BrojNarudzbe=@ID and MT=@MT and Kasa=@Kasa order by BrStavke", myConnection)
        Else
            cmd = New SqlCommand("Select BrStavke, NazivArtikla, Kolicina, MPC, Popust, Iznos from MPRStavke where ID=@ID order by BrStavke", myConnection)
        End If
        cmd.Parameters.Add("@ID", SqlDbType.BigInt).Value = ID
        cmd.Parameters.Add("@MT", SqlDbType.BigInt).Value = MT
        cmd.Parameters.Add("@Kasa", SqlDbType.BigInt).Value = Kasa
        Dim dt As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        Return dt
    End Function

    Private Sub btnStavke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStavke.Click
        If dgv.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataGridViewRow = dgv.CurrentRow
        Dim frm As New frmPregledStornoRacunaStavke
        frm.Text = Me.Text
        frm.lblMT.Text = r.Cells("MT").Value.ToString
        frm.lblKasa.Text = r.Cells("Kasa").Value.ToString
        frm.lblBrRacuna.Text = r.Cells("BrRacuna").Value.ToString
        frm.lblDatum.Text = r.Cells("Datum").Value.ToString
        frm.lblOperater.Text = r.Cells("Operater").Value.ToString
        ' Iznos is NULL for a receipt without lines, because the list sums the lines in a
        ' subquery; that prints as an empty amount.
        frm.lblIznos.Text = If(IsDBNull(r.Cells("Iznos").Value), "", Format(CDec(r.Cells("Iznos").Value), "#,##0.00"))
        ' With AutoGenerateColumns off, only the columns designed in frmPregledStornoRacunaStavke
        ' appear, and they must bind to the aliases Stavke returns.
        frm.dgvStavke.AutoGenerateColumns = False
        ' ID is the receipt ID in the receipt list and the order number in the order list.
        ' PregledNarudzbi tells Stavke which one it gets, and MT and Kasa from the same row narrow
        ' the order query.
        frm.dgvStavke.DataSource = Stavke(PregledNarudzbi, CLng(r.Cells("ID").Value), CLng(r.Cells("MT").Value), CLng(r.Cells("Kasa").Value))
        frm.ShowDialog()
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' RowIndex is -1 on the column header, so only a double-click on a data row opens the
        ' lines; the clicked row is then the current row that btnStavke reads.
        If e.RowIndex >= 0 Then btnStavke.PerformClick()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
