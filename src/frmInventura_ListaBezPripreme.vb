' This form builds a stocktake count list from live stock for a chosen cost centre, store kind and
' department, shows it in the grid, and prints whatever the grid holds. Load fills the three combo
' boxes, and their selected values go to InventurnaLista when Prikazi is clicked. Ispis reads the
' table back from dgv.DataSource, so Prikazi must run first or printing stops with a no-data
' message. Both queries in InventurnaLista run on the shared myConnection, so that connection has
' to be open before either button is used.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' A stocktake count list printed straight from the current stock, without preparing a stocktake
''' (InventuraG): the articles of one cost centre, store kind and department that have stock or
''' movements (dbo.StanjeNaDanNew at this moment), with their book quantity and retail price
''' (Cjenik.MPC1 of the MT's lowest till), printed through rptInventurnaLista.
''' </summary>
Public Class frmInventura_ListaBezPripreme

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this changes the message texts of
        ' every DevExpress editor in the process, not only on this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmInventura_ListaBezPripreme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = my_mt()
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        Dim dtSkl As New DataTable
        dtSkl.Columns.Add("Vrsta", GetType(String))
        dtSkl.Columns.Add("Naziv", GetType(String))
        dtSkl.Rows.Add("U", "UGOSTITELJSTVO")
        dtSkl.Rows.Add("T", "TRGOVINA")
        cboVrstaSkladista.DataSource = dtSkl
        cboVrstaSkladista.DisplayMember = "Naziv"
        cboVrstaSkladista.ValueMember = "Vrsta"
        ' The UNION adds one row with ID 0 meaning all departments, and ordering by ID puts it
        ' first when real IDs are positive. The second SELECT reads from Odjeli, so with an empty
        ' Odjeli table the "all" row does not appear either.
        cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT 0 as ID, 'SVI ODJELI' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
    End Sub

    ''' <summary>RB, IDArtikla, Sifra, Naziv, Kolicina (book stock) and MPC; Odjel 0 means all.</summary>
    Public Shared Function InventurnaLista(ByVal MT As Integer, ByVal VrstaSkladista As String, ByVal Odjel As Long) As DataTable
        Dim cmd As New SqlCommand("dbo.StanjeNaDanNew", myConnection)
        cmd.CommandType = CommandType.StoredProcedure
        ' A timeout of 0 lets the procedure run with no time limit.
        cmd.CommandTimeout = 0
        cmd.Parameters.Add("@MT", SqlDbType.Int).Value = MT
        ' Passing the current moment means the list shows book stock as of the click, not as of a
        ' stocktake date.
        cmd.Parameters.Add("@dateEnd", SqlDbType.DateTime).Value = Date.Now
        cmd.Parameters.Add("@VrstaSkladista", SqlDbType.NVarChar).Value = VrstaSkladista
        cmd.Parameters.Add("@IDArtikla", SqlDbType.BigInt).Value = 0
        cmd.Parameters.Add("@odjel", SqlDbType.BigInt).Value = Odjel
        cmd.Parameters.Add("@tip", SqlDbType.Int).Value = 1
        Dim dtStanje As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dtStanje.Load(rd)
        End Using

        ' The correlated subquery keeps, for each article, the price row of the lowest Kasa at
        ' this MT. The left join keeps articles that have no price row, and their MPC1 is then
        ' null.
        Dim cmdC As New SqlCommand("Select a.ID, a.Sifra, c.MPC1 from Artikli a left join Cjenik c on c.IDArtikla=a.ID and c.MT=@MT " & _
            "and c.Kasa=(Select MIN(c2.Kasa) from Cjenik c2 where c2.MT=@MT and c2.IDArtikla=a.ID)", myConnection)
        cmdC.Parameters.Add("@MT", SqlDbType.Int).Value = MT
        Dim dtArt As New DataTable
        Using rd As SqlDataReader = cmdC.ExecuteReader()
            dtArt.Load(rd)
        End Using
        ' Keying on ID lets Rows.Find below look up each stock row's article directly instead of
        ' scanning the table.
        dtArt.PrimaryKey = New DataColumn() {dtArt.Columns("ID")}

        Dim dt As New DataTable
        dt.Columns.Add("RB", GetType(Integer))
        dt.Columns.Add("IDArtikla", GetType(Long))
        dt.Columns.Add("Sifra", GetType(String))
        dt.Columns.Add("Naziv", GetType(String))
        dt.Columns.Add("Kolicina", GetType(Decimal))
        dt.Columns.Add("MPC", GetType(Decimal))
        Dim rb As Integer = 0
        ' Sorting by NazivArtikla makes RB follow alphabetical order, so with stock rows named "B"
        ' and "A", "A" gets RB 1.
        For Each s As DataRow In dtStanje.Select("", "NazivArtikla")
            rb += 1
            Dim a As DataRow = dtArt.Rows.Find(s("IDArtikla"))
            ' A stock row whose article is missing from dtArt prints an empty Sifra and an MPC of
            ' 0. An article with a null price also gets 0.
            dt.Rows.Add(rb, s("IDArtikla"), If(a Is Nothing, "", a("Sifra")), s("NazivArtikla"), s("Saldo"), If(a Is Nothing OrElse IsDBNull(a("MPC1")), 0D, a("MPC1")))
        Next
        Return dt
    End Function

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            ' If any combo box has no selection, the conversion throws and the Catch below reports
            ' it.
            Dim dt As DataTable = InventurnaLista(CInt(cboMT.SelectedValue), CStr(cboVrstaSkladista.SelectedValue), CLng(cboOdjeli.SelectedValue))
            ' Binding the table here is what btnIspis_Click later relies on for its data.
            dgv.DataSource = dt
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' A grid that has never been filled, or that holds an empty result, stops the print before
        ' a report is created.
        If dgv.DataSource Is Nothing OrElse CType(dgv.DataSource, DataTable).Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(5113, "NEMA PODATAKA ZA ISPIS"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            Dim report As New rptInventurnaLista
            ' The report prints the same table the grid shows.
            report.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = report
            report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            report.SetParameterValue("mMjestoUnosa", ml_string(6393, "Mjesto unosa:"))
            report.SetParameterValue("mBrojListe", ml_string(6394, "Broj liste:"))
            report.SetParameterValue("mRB", ml_string(57, "RB"))
            report.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
            report.SetParameterValue("mMPC", ml_string(118, "MPC"))
            report.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            report.SetParameterValue("mUkupnoKomada", ml_string(6395, "UKUPNO KOMADA:"))
            report.SetParameterValue("MT", cboMT.Text)
            ' The list number is always printed as 1, and the entry place comes from free text
            ' typed by the user.
            report.SetParameterValue("BrListe", "1")
            report.SetParameterValue("MjestoUnosa", txtMjestoUnosa.Text)
            report.SetParameterValue("VrstaDokumenta", "INVENTURNA LISTA - " & cboVrstaSkladista.Text)
            report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            report.SetParameterValue("Tel", mTelefon)
            report.SetParameterValue("Fax", mFax)
            report.SetParameterValue("Ziro", mZiro)
            report.SetParameterValue("MB", mOIB)
            report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            report.SetParameterValue("mFax", ml_string(23, "Fax:"))
            report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            report.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' The info line combines the program version, machine name, user and print time, and
            ' the time uses a fixed format that ignores the machine's culture.
            report.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
