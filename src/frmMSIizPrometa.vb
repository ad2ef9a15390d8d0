' Shows what a location sold over a date range and, on save, appends those quantities as lines to
' an existing inter-warehouse document. The caller sets the public fields before showing the form.
' The load button fills the grid through Promet. The save button passes the grid's DataTable to
' UpisiStavke, which prices each article and inserts every line inside one transaction. Both
' shared methods run on the shared myConnection, which must already be open.
Imports System.Data.SqlClient

''' <summary>
''' Fills an outgoing catering inter-warehouse document (MedjusklS of the header _IDdok, made by
''' frmMedjuskladisnicaUgo) from the sales of the receiving location (_MT) between dtpOd and
''' _Datum_do: what was sold there is issued from the sending location (_MT_izlaz). Items sold by
''' normative count as their ingredients (MPRNorm), the others as themselves. The lines are valued
''' at the sending location's NC (mStanjeINCNaDanNEW) and numbered after the document's last line.
''' </summary>
Public Class frmMSIizPrometa

    ''' <summary>
    ''' Zero makes the save button refuse to write anything.
    ''' </summary>
    Public _IDdok As Long
    Public _Godina As Integer
    Public _Datum_do As Date
    Public _MT As Integer
    ''' <summary>
    ''' Used only to look up the purchase price of each line.
    ''' </summary>
    Public _MT_izlaz As Integer
    Public _MTNaziv As String = ""

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
    End Sub

    Private Sub frmMSIizPrometa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMT.Text = _MTNaziv
        lblDo.Text = Format(_Datum_do, "dd.MM.yyyy")
        ' The start date defaults to the first day of the document's month, so a document dated
        ' 17.05 starts from 01.05.
        dtpOd.Value = DateSerial(_Datum_do.Year, _Datum_do.Month, 1)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        ' Only the date parts are compared, so a start date on the document's own day is accepted.
        If dtpOd.Value.Date > _Datum_do.Date Then
            XtraMessageBox.Show("Datum od ne može biti veći od datuma dokumenta.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The table bound here is the one that the save button reads back and writes.
        dgvPromet.DataSource = Promet(_MT, dtpOd.Value, _Datum_do)
    End Sub

    ''' <summary>
    ''' The quantities sold at the location in the range, per stock article.
    ''' </summary>
    Friend Shared Function Promet(ByVal mMT As Integer, ByVal datOd As Date, ByVal datDo As Date) As DataTable
        ' The first branch turns each sold item that has a normative into its ingredients. For
        ' example, 3 sold with Normativ 0.2 gives 0.6 of the ingredient. The second branch keeps
        ' sold lines that have no ingredient row. UNION ALL keeps repeated rows, so the sum adds
        ' them all. HAVING drops articles whose total comes to zero.
        Dim cmd As New SqlCommand("Select x.IDArtikla, Artikli.Naziv, sum(x.Kolicina) as Kolicina from (" & _
                                  " Select n.IDSastojka as IDArtikla, n.Kolicina * n.Normativ as Kolicina from MPRNorm n inner join MPRGlava g on g.ID = n.ID " & _
                                  "   where g.MT=@MT and g.Datum between @Od and @Do and n.IDSastojka <> 0 " & _
                                  " UNION ALL " & _
                                  " Select s.IDArtikla, s.Kolicina from MPRStavke s inner join MPRGlava g on g.ID = s.ID " & _
                                  "   where g.MT=@MT and g.Datum between @Od and @Do and not exists (Select * from MPRNorm n where n.ID = s.ID and n.BrStavke = s.BrStavke and n.IDSastojka <> 0) " & _
                                  " ) x inner join Artikli on Artikli.ID = x.IDArtikla group by x.IDArtikla, Artikli.Naziv having sum(x.Kolicina) <> 0 order by Artikli.Naziv", myConnection)
        cmd.Parameters.AddWithValue("@MT", mMT)
        cmd.Parameters.AddWithValue("@Od", datOd.Date)
        ' The end is pushed to 23:59:59 of the last day, so sales later on that day are included.
        cmd.Parameters.AddWithValue("@Do", datDo.Date.AddDays(1).AddSeconds(-1))
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        Return dt
    End Function

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If _IDdok = 0 Then
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim dt As DataTable = TryCast(dgvPromet.DataSource, DataTable)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            UpisiStavke(_IDdok, _MT_izlaz, _Datum_do, dt)
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4547, "SPREMANJE MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the lines to the document in one transaction.
    ''' </summary>
    Friend Shared Sub UpisiStavke(ByVal mIDGlave As Long, ByVal mMTIzlaz As Integer, ByVal mDatum As Date, ByVal dt As DataTable)
        ' Numbering continues after the highest existing line number; an empty document yields 0,
        ' so its first new line is 1.
        Dim cmd As New SqlCommand("Select isnull(Max(BrStavke),0) from MedjusklS where IDGlave=@ID", myConnection)
        cmd.Parameters.AddWithValue("@ID", mIDGlave)
        Dim rb As Integer = CInt(cmd.ExecuteScalar())
        Dim cijene As New Dictionary(Of Long, Decimal)
        ' Prices are read before the transaction starts. Promet groups by article, so each key is
        ' filled once. A missing or null NC gives a price of 0.
        For Each r As DataRow In dt.Rows
            Dim nc As Decimal = 0
            Dim st As DataTable = mStanjeINCNaDanNEW(mMTIzlaz, r("IDArtikla"), Format(mDatum, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)
            If st IsNot Nothing AndAlso st.Rows.Count > 0 AndAlso Not IsDBNull(st.Rows(0)("NC")) Then nc = st.Rows(0)("NC")
            cijene(r("IDArtikla")) = nc
        Next
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            For Each r As DataRow In dt.Rows
                rb += 1
                ' The same parameter names are added on every pass, so the old ones must be
                ' removed first.
                cmd.Parameters.Clear()
                ' The VAT rate comes from PoreziPDV and is 0 when none is found. PDVIznos is the
                ' unit price times the rate over 100, rounded to 4 places: NC 10 at 25 gives 2.5.
                ' The main EAN is preferred, and an empty string is used when the article has
                ' none.
                cmd.CommandText = "INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN, IDArtiklaUlaz, VPCInterna, Marza, MarzaIznos) " & _
                                  " Select @ID, @RB, a.ID, @Kol, @NC, @Kol, @NC, 1, a.Porez, isnull(p.Stopa,0), round(@NC * isnull(p.Stopa,0) / 100, 4), " & _
                                  " isnull((Select top 1 EAN from EAN where EAN.IDArtikla = a.ID order by GlavniEAN desc),''), a.ID, 0, 0, 0 " & _
                                  " from Artikli a left join PoreziPDV p on p.ID = a.Porez where a.ID=@IDArtikla"
                cmd.Parameters.AddWithValue("@ID", mIDGlave)
                cmd.Parameters.AddWithValue("@RB", rb)
                cmd.Parameters.AddWithValue("@Kol", r("Kolicina"))
                cmd.Parameters.AddWithValue("@NC", cijene(r("IDArtikla")))
                cmd.Parameters.AddWithValue("@IDArtikla", r("IDArtikla"))
                cmd.ExecuteNonQuery()
            Next
            cmd.Transaction.Commit()
        Catch ex As Exception
            ' After rolling back, the error is rethrown, so btnSpremi_Click shows it and the form
            ' stays open.
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Sub

End Class
