' Looks up one article by barcode or code and shows its current stock, cost price and stock value
' for each cost centre of every remote location. The key handler stores the article ID and clicks
' the show button. That button calls the shared ZalihaNaUdaljenimLokacijama and binds the returned
' table to the grid, and the function can also be called without the form. Remote connections come
' from frmDirektnaKomunikacija.OtvoriUdaljenuKonekciju, and each opened one is closed once its
' location has been read. An error at one location becomes a row with the message, and the loop
' goes on to the next location.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' The stock of one article at the remote locations: for every UdaljeneKonekcije row with
''' CitajZalihu=1 the remote database is opened (Server/Port, else Server2/Port2) and the stock of
''' each of its cost centres (the row's MT, or all active MT there when it has none) is read with
''' that database's own dbo.StanjeNaDanNew. An unreachable location gives a row with its status.
''' </summary>
Public Class frmZalihaNaUdaljenimLokacijama

    ''' <summary>
    ''' ID of the article found by txtEAN_KeyDown; 0 means no article, and btnPrikazi_Click refuses
    ''' to run with it.
    ''' </summary>
    Private mIDArtikla As Long = 0

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>Enter finds the article by EAN or Sifra.</summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Cleared before the search so that a failed lookup leaves no earlier article to show.
        mIDArtikla = 0
        lblNazivArtikla.Text = ""
        ' The typed text is matched both as a barcode in EAN and as Artikli.Sifra; when several
        ' articles match, only the first returned row is used.
        Dim cmd As New SqlCommand("Select Artikli.ID, Artikli.Naziv from Artikli where Artikli.ID in (Select IDArtikla from EAN where EAN=@EAN) or Artikli.Sifra=@EAN", myConnection)
        cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
        Dim dt As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        If dt.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            mIDArtikla = CLng(dt.Rows(0)("ID"))
            lblNazivArtikla.Text = dt.Rows(0)("Naziv")
            ' Shows the stock at once by running btnPrikazi_Click as if the button had been
            ' pressed.
            btnPrikazi.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' One row per remote location and cost centre: Lokacija, MT, NazivMT, Zaliha, NC, Iznos and
    ''' Status (empty when read, else why not).
    ''' </summary>
    Public Shared Function ZalihaNaUdaljenimLokacijama(ByVal IDArtikla As Long) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Lokacija", GetType(String))
        dt.Columns.Add("MT", GetType(Long))
        dt.Columns.Add("NazivMT", GetType(String))
        dt.Columns.Add("Zaliha", GetType(Decimal))
        dt.Columns.Add("NC", GetType(Decimal))
        dt.Columns.Add("Iznos", GetType(Decimal))
        dt.Columns.Add("Status", GetType(String))

        ' The article's Vrsta picks the warehouse kind passed to StanjeNaDanNew: 'T' for Vrsta 9,
        ' 93 or 96, and 'U' otherwise, which includes the case where the article is not found.
        Dim dtVrsta As DataTable = SelectResult("Select Vrsta from Artikli where ID=" & IDArtikla, Nothing, True)
        Dim VrstaSkladista As String = "U"
        If dtVrsta.Rows.Count > 0 Then
            If dtVrsta.Rows(0)("Vrsta") = 9 Or dtVrsta.Rows(0)("Vrsta") = 93 Or dtVrsta.Rows(0)("Vrsta") = 96 Then VrstaSkladista = "T"
        End If

        ' Only connections flagged CitajZalihu=1 are read, in ID order, so the rows come out
        ' grouped by location.
        Dim dtKon As DataTable = SelectResult("Select * from UdaljeneKonekcije where CitajZalihu=1 order by ID", Nothing, True)
        For Each kon As DataRow In dtKon.Rows
            Dim conn As SqlConnection = frmDirektnaKomunikacija.OtvoriUdaljenuKonekciju(kon)
            If conn Is Nothing Then
                ' A location that cannot be reached still gets a row with its configured MT and
                ' empty quantities, so it stays visible in the grid.
                dt.Rows.Add(kon("Naziv"), kon("MT"), "", DBNull.Value, DBNull.Value, DBNull.Value, ml_string(3585, "Nemogu se spojiti na udaljenu konekciju, konekcija nije moguća."))
                Continue For
            End If
            Try
                ' @MT=0 selects every active cost centre of the remote database; any other value
                ' selects just that MT, active or not.
                Dim cmdMT As New SqlCommand("Select MT, NazivMT from MT where (MT=@MT or (@MT=0 and Aktivan=1)) order by MT", conn)
                cmdMT.Parameters.Add("@MT", SqlDbType.BigInt).Value = CLng(kon("MT"))
                Dim dtMT As New DataTable
                Using rd As SqlDataReader = cmdMT.ExecuteReader()
                    dtMT.Load(rd)
                End Using
                For Each m As DataRow In dtMT.Rows
                    Dim cmd As New SqlCommand("dbo.StanjeNaDanNew", conn)
                    cmd.CommandType = CommandType.StoredProcedure
                    ' A timeout of 0 means the call waits for the remote procedure with no time
                    ' limit.
                    cmd.CommandTimeout = 0
                    cmd.Parameters.Add("@MT", SqlDbType.Int).Value = CInt(m("MT"))
                    ' Stock is asked for as of the current moment and for this one article only.
                    cmd.Parameters.Add("@dateEnd", SqlDbType.DateTime).Value = Date.Now
                    cmd.Parameters.Add("@VrstaSkladista", SqlDbType.NVarChar).Value = VrstaSkladista
                    cmd.Parameters.Add("@IDArtikla", SqlDbType.BigInt).Value = IDArtikla
                    cmd.Parameters.Add("@odjel", SqlDbType.BigInt).Value = 0
                    cmd.Parameters.Add("@tip", SqlDbType.Int).Value = 2
                    Dim dtStanje As New DataTable
                    Using rd As SqlDataReader = cmd.ExecuteReader()
                        dtStanje.Load(rd)
                    End Using
                    Dim saldo As Decimal = 0
                    Dim nc As Decimal = 0
                    ' When the procedure returns no row, stock and NC stay 0, so the MT still gets
                    ' a row. Iznos is saldo × nc, e.g. 12 × 3.50 = 42.00.
                    If dtStanje.Rows.Count > 0 Then
                        saldo = CDec(dtStanje.Rows(0)("Saldo"))
                        nc = CDec(dtStanje.Rows(0)("NC"))
                    End If
                    dt.Rows.Add(kon("Naziv"), m("MT"), m("NazivMT"), saldo, nc, saldo * nc, "")
                Next
            Catch ex As Exception
                ' One row carries the error for the whole location; rows already added for its
                ' earlier MT remain in the table.
                dt.Rows.Add(kon("Naziv"), kon("MT"), "", DBNull.Value, DBNull.Value, DBNull.Value, ex.Message)
            Finally
                ' Runs after success and after an error alike, so the remote connection is closed
                ' before the next location is opened.
                conn.Close()
            End Try
        Next
        Return dt
    End Function

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        If mIDArtikla = 0 Then
            XtraMessageBox.Show(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            ' The busy message is shown first, and DoEvents lets it paint before the long read
            ' that runs on the UI thread.
            poruka_radim(False, "", "")
            Application.DoEvents()
            Dim dt As DataTable = ZalihaNaUdaljenimLokacijama(mIDArtikla)
            dgv.DataSource = dt
            poruka_radim(True, "", "")
            ' An empty table means no connection has CitajZalihu=1, because unreachable locations
            ' still add rows.
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5805, "NEMA POSTAVLJENIH UDALJENIH LOKACIJA."), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' The busy message is hidden before the error box so that the box is not left behind
            ' it.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
