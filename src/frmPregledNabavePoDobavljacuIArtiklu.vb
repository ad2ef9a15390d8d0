' Lists net purchases per supplier and article for a period, with a total of their value. The load
' handler fills the cost-centre and supplier lists with 0 as the 'all' value and sets the current
' month; the EAN box sets mIDArtikla. The show button passes the selections and mIDArtikla to the
' shared query function, binds the result to dgv and sums Iznos into lblUkIznos.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Purchases per supplier and article over a period: closed, not cancelled receipts (PrimkeG/S)
''' less closed, not cancelled returns (PovratG/S), for one cost centre or all, one supplier or all
''' and one article (picked by EAN) or all. The same sources as frmPregledNabavePoDobavljacu.
''' </summary>
Public Class frmPregledNabavePoDobavljacuIArtiklu

    ''' <summary>The article picked by EAN; 0 means all articles.</summary>
    Private mIDArtikla As Long = 0

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledNabavePoDobavljacuIArtiklu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Here the 'all' entry is 0, not -1 as in the per-article screen, because this query tests
        ' @MT=0. UNION merges the one row per MT row into a single entry.
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Sorted by name, so where the '_ SVI DOBAVLJAČI' row lands depends on how '_' sorts in
        ' the database collation. Only partners with Dobavljac=1 are offered.
        cboDobavljac.DataSource = SelectResult("Select ID, NazivTvrtke from Adresar where Dobavljac=1 UNION Select 0 as ID, '_ SVI DOBAVLJAČI' as NazivTvrtke from Adresar order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' The period defaults to the whole current month, with the last day taken from
        ' DaysInMonth.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    ''' <summary>
    ''' One row per supplier and article: net quantity and purchase value (returns negative).
    ''' MT, Dobavljac and IDArtikla 0 mean all.
    ''' </summary>
    Public Shared Function NabavaPoDobavljacuIArtiklu(ByVal MT As Long, ByVal Dobavljac As Long, ByVal IDArtikla As Long, ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        ' Returns enter with a negative quantity and amount, so each SUM is already net. Example:
        ' a receipt of 5 at NC 3.00 (Iznos 15) and a return of 1 at 3.00 (Iznos -3) give Kolicina
        ' 4, Iznos 12. The MT filter uses the document header's MT. Through the inner joins, rows
        ' drop out when the partner has no Adresar row or the article has no Artikli row.
        Dim sql As String = "Select x.PartnerID as IDDobavljaca, Adresar.NazivTvrtke as Dobavljac, x.IDArtikla, Artikli.Sifra, Artikli.Naziv as NazivArtikla, " & _
            "SUM(x.Kolicina) as Kolicina, SUM(x.Iznos) as Iznos from (" & _
            "Select PrimkeG.MT, PrimkeG.PartnerID, PrimkeS.IDArtikla, PrimkeS.Kolicina, PrimkeS.Kolicina*PrimkeS.NC as Iznos from PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
            "where PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 and PrimkeG.DatumZaklj between @Od and @Do " & _
            "UNION ALL Select PovratG.MT, PovratG.PartnerID, PovratS.IDArtikla, -PovratS.Kolicina, -PovratS.Kolicina*PovratS.NC as Iznos from PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave " & _
            "where PovratG.Zakljuceno=1 and PovratG.Storno=0 and PovratG.DatumZaklj between @Od and @Do " & _
            ") x inner join Adresar on x.PartnerID=Adresar.ID inner join Artikli on x.IDArtikla=Artikli.ID " & _
            "where (x.MT=@MT or @MT=0) and (x.PartnerID=@Dobavljac or @Dobavljac=0) and (x.IDArtikla=@IDArtikla or @IDArtikla=0) " & _
            "group by x.PartnerID, Adresar.NazivTvrtke, x.IDArtikla, Artikli.Sifra, Artikli.Naziv order by Adresar.NazivTvrtke, Artikli.Naziv"
        ' Needs myConnection already open; the function does not open it.
        Dim cmd As New SqlCommand(sql, myConnection)
        cmd.Parameters.Add("@MT", SqlDbType.BigInt).Value = MT
        cmd.Parameters.Add("@Dobavljac", SqlDbType.BigInt).Value = Dobavljac
        cmd.Parameters.Add("@IDArtikla", SqlDbType.BigInt).Value = IDArtikla
        cmd.Parameters.Add("@Od", SqlDbType.DateTime).Value = DatumOd.Date
        ' The end of DatumDo is set to 23:59:59, so documents closed on the last day are included.
        cmd.Parameters.Add("@Do", SqlDbType.DateTime).Value = DatumDo.Date.AddDays(1).AddSeconds(-1)
        Dim dt As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        Return dt
    End Function

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            Dim dt As DataTable = NabavaPoDobavljacuIArtiklu(CLng(cboMT.SelectedValue), CLng(cboDobavljac.SelectedValue), mIDArtikla, dtpDatumOd.Value, dtpDatumDo.Value)
            dgv.DataSource = dt
            ' The total is added up on the client from the returned rows; with no rows it shows
            ' 0.00.
            Dim Ukupno As Decimal = 0
            For Each r As DataRow In dt.Rows
                Ukupno += CDec(r("Iznos"))
            Next
            ' Format uses the current culture's separators, so 1234.5 shows as 1,234.50 with
            ' English settings.
            lblUkIznos.Text = Format(Ukupno, "#,##0.00")
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5025, "GREŠKA PRI PRIKAZU PREGLEDA NABAVE PO DOBAVLJAČU.") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Enter looks the article up by EAN; an empty box means all articles.</summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The filter is reset before any lookup, so an empty box, or an EAN that finds nothing,
        ' leaves it on all articles with a blank label.
        mIDArtikla = 0
        lblNazivArtikla.Text = ""
        If txtEAN.Text = "" Then Exit Sub
        Dim cmd As New SqlCommand("Select Artikli.ID, Artikli.Naziv from EAN inner join Artikli on EAN.IDArtikla=Artikli.ID where EAN.EAN=@EAN", myConnection)
        cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
        Dim dt As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        If dt.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' With several articles on one EAN, the first returned row is taken.
            mIDArtikla = CLng(dt.Rows(0)("ID"))
            lblNazivArtikla.Text = dt.Rows(0)("Naziv")
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
