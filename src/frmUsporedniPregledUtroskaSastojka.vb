' Sums each ingredient's consumption over a date range for each cost centre, then turns the result
' into one row per ingredient, with one Decimal column per active MT and a running total. The Load
' handler sets the range to the current month. btnPrikazi passes the two pickers to
' UsporedbaUtroska and binds the returned table to the grid, or reports when it is empty.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Ingredient consumption of the sales over a period side by side for every active cost centre:
''' SUM(MPRNorm.Kolicina * Normativ) of the retail receipts (MPRGlava) per ingredient, one row per
''' ingredient and one column per MT.
''' </summary>
Public Class frmUsporedniPregledUtroskaSastojka

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmUsporedniPregledUtroskaSastojka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The range runs from the first to the last day of the current month; in a 30-day month
        ' that is day 1 to day 30.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    ''' <summary>Ingredients by cost centre: Sifra, Naziv, then one column per active MT named after it.</summary>
    Public Shared Function UsporedbaUtroska(ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        Dim cmd As New SqlCommand("Select n.IDSastojka, a.Sifra, a.Naziv, rg.MT, SUM(n.Kolicina*n.Normativ) as Utrosak " & _
            "from MPRNorm n inner join MPRGlava rg on n.ID=rg.ID inner join Artikli a on n.IDSastojka=a.ID " & _
            "where rg.Datum between @Od and @Do group by n.IDSastojka, a.Sifra, a.Naziv, rg.MT order by a.Naziv", myConnection)
        cmd.Parameters.Add("@Od", SqlDbType.DateTime).Value = DatumOd.Date
        ' The end date becomes 23:59:59 of that day, so receipts from anywhere on the last day
        ' fall inside BETWEEN.
        cmd.Parameters.Add("@Do", SqlDbType.DateTime).Value = DatumDo.Date.AddDays(1).AddSeconds(-1)
        Dim dtUtrosak As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dtUtrosak.Load(rd)
        End Using
        Dim dtMT As DataTable = SelectResult("Select MT, NazivMT from MT where Aktivan=1 order by MT", Nothing, True)

        Dim dt As New DataTable
        dt.Columns.Add("IDSastojka", GetType(Long))
        dt.Columns.Add("Sifra", GetType(String))
        dt.Columns.Add("Naziv", GetType(String))
        For Each m As DataRow In dtMT.Rows
            dt.Columns.Add(m("MT").ToString & " " & m("NazivMT").ToString, GetType(Decimal))
        Next
        dt.Columns.Add("Ukupno", GetType(Decimal))
        ' The query groups by ingredient and MT, so an ingredient arrives once per MT; the
        ' dictionary keeps its single output row so later MTs fill in the same row.
        Dim redovi As New Dictionary(Of Long, DataRow)
        For Each u As DataRow In dtUtrosak.Rows
            Dim id As Long = CLng(u("IDSastojka"))
            If Not redovi.ContainsKey(id) Then
                Dim r As DataRow = dt.NewRow
                r("IDSastojka") = id
                r("Sifra") = u("Sifra")
                r("Naziv") = u("Naziv")
                r("Ukupno") = 0D
                dt.Rows.Add(r)
                redovi(id) = r
            End If
            For Each m As DataRow In dtMT.Rows
                ' A row whose MT is not active finds no matching column and leaves no cell set.
                If CLng(m("MT")) = CLng(u("MT")) Then redovi(id)(m("MT").ToString & " " & m("NazivMT").ToString) = CDec(u("Utrosak"))
            Next
            ' The total adds every MT's consumption, including MTs that have no column of their
            ' own.
            redovi(id)("Ukupno") = CDec(redovi(id)("Ukupno")) + CDec(u("Utrosak"))
        Next
        Return dt
    End Function

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            Dim dt As DataTable = UsporedbaUtroska(dtpDatumOd.Value, dtpDatumDo.Value)
            dgv.DataSource = dt
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
