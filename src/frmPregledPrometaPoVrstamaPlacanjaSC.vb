' Totals retail payments per cost centre and payment type for a period. The load handler fills the
' cost-centre list, with 0 for all, and sets the current-month dates. The show button runs the
' shared query, binds the result to dgv and sums Iznos into lblUkIznos.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Sales per cost centre and payment type over a period: the payments of the retail receipts
''' (MPRGlava, MPRPlacanja, VrstePlacanja) summed per MT and payment type, with the number of
''' receipts. The sibling of frmPregledProdajeArtikliVrstePlacanjaSC, which lists the articles of
''' one payment type.
''' </summary>
Public Class frmPregledPrometaPoVrstamaPlacanjaSC

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledPrometaPoVrstamaPlacanjaSC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        dtpDatumOd.Value = DateSerial(Year(Today), Month(Today), 1)
        dtpDatumDo.Value = DateSerial(Year(Today), Month(Today), Date.DaysInMonth(Year(Today), Month(Today)))
    End Sub

    ''' <summary>One row per cost centre and payment type; MT 0 means all.</summary>
    Public Shared Function PrometPoVrstamaPlacanja(ByVal MT As Long, ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        ' Grouping is by MT and IDPlacanja only, so the names are taken with MAX. BrojRacuna
        ' counts distinct receipts per payment type, so a receipt paid partly in cash and partly
        ' by card counts under both rows, and the column need not add up to the number of
        ' receipts. Payments without a VrstePlacanja row keep their IDPlacanja with a NULL name.
        Dim cmd As New SqlCommand("select rg.MT, max(MT.NazivMT) NazivMT, rp.IDPlacanja, max(vp.Naziv) VrstaPlacanja, count(distinct rg.ID) BrojRacuna, " & _
            "cast(sum(rp.Iznos) as decimal(12,2)) Iznos from MPRGlava rg inner join MPRPlacanja rp on rg.ID=rp.ID " & _
            "left join VrstePlacanja vp on rp.IDPlacanja=vp.ID left join MT on rg.MT=MT.MT " & _
            "where (rg.MT=@MT or @MT=0) and rg.Datum between @Od and @Do " & _
            "group by rg.MT, rp.IDPlacanja order by rg.MT, rp.IDPlacanja", myConnection)
        cmd.Parameters.Add("@MT", SqlDbType.BigInt).Value = MT
        cmd.Parameters.Add("@Od", SqlDbType.DateTime).Value = DatumOd.Date
        ' DatumDo is extended to 23:59:59 so the whole last day counts.
        cmd.Parameters.Add("@Do", SqlDbType.DateTime).Value = DatumDo.Date.AddDays(1).AddSeconds(-1)
        Dim dt As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        Return dt
    End Function

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            ' A missing selection converts to 0, which this query treats as all cost centres.
            Dim dt As DataTable = PrometPoVrstamaPlacanja(CLng(cboMT.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value)
            dgv.DataSource = dt
            ' The grand total sums each row's amount as already rounded to decimal(12,2); an empty
            ' result leaves 0.00.
            Dim Ukupno As Decimal = 0
            For Each r As DataRow In dt.Rows
                Ukupno += CDec(r("Iznos"))
            Next
            lblUkIznos.Text = Format(Ukupno, "#,##0.00")
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Close()
    End Sub

End Class
