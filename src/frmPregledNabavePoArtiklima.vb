' Lists net purchases per cost centre and article for a chosen period and prints them. The load
' handler fills the cost-centre and department lists and sets the current-month dates. The
' checkbox and the EAN box together set mIDArtikla, which is the only article filter. The show
' button passes those filters to the shared query function and binds the resulting table to dgv.
' The print button reads that same table back from dgv, so nothing prints until a query has
' returned rows.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Purchased quantities per article and cost centre over a period: closed receipts (PrimkeG/S),
''' closed inter-warehouse receipts (MedjusklG/S with Ulaz=1, counted at Dopremno) and closed
''' returns to suppliers (PovratG/S), with their purchase value. frmPregledNabavePoArtiklimaRF was
''' cloned from this screen; both print through rptPregledNabavePoArtiklima_RF.
''' </summary>
Public Class frmPregledNabavePoArtiklima

    ''' <summary>The article picked by EAN; 0 means all articles.</summary>
    Private mIDArtikla As Long = 0

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so this assignment applies to every
        ' DevExpress control in the application, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledNabavePoArtiklima_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The second SELECT yields one -1 row per MT row, and UNION merges them into one, so the
        ' 'all' entry exists only while MT has at least one row. Ordered by MT, -1 comes first; it
        ' is the value NabavaPoArtiklima reads as all cost centres.
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Same pattern for departments: -1 is the 'all' value the query expects for Odjel, and it
        ' appears only when Odjeli has at least one row.
        cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' The last day comes from DaysInMonth, so a 30-day month gives 1 to 30 and a leap February
        ' gives 1 to 29.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
        ' CheckedChanged runs only if this changes the value; either way mIDArtikla starts at 0,
        ' meaning all articles.
        chkSviArtikli.Checked = True
    End Sub

    ''' <summary>
    ''' One row per cost centre and article. MT -1, Odjel -1 and IDArtikla 0 mean all. UkupnoNabava
    ''' is receipts plus inter-warehouse receipts less returns; NBV is its purchase value and NC the
    ''' average purchase price.
    ''' </summary>
    Public Shared Function NabavaPoArtiklima(ByVal MT As Long, ByVal Odjel As Long, ByVal IDArtikla As Long, ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        ' Each of the three sources fills only its own quantity column and puts zeros in the
        ' others, so the sums keep them apart. Returns carry a negative NBV, so SUM(NBV) is
        ' already net. Example: a receipt of 10 at NC 2.00 (NBV 20) and a return of 2 at 2.00 (NBV
        ' -4) give UkupnoNabava 8, NBV 16, NC 2.00. NC is 0 when the net quantity is 0. MAX over
        ' EAN gives one code per article. Rows whose article is missing from Artikli are dropped,
        ' while missing MT or department names stay NULL.
        Dim sql As String = "Select x.MT, MT.NazivMT, Artikli.Odjel as IDOdjela, Odjeli.Naziv as NazivOdjela, x.IDArtikla, Artikli.Naziv as NazivArtikla, " & _
            "SUM(x.Primka) as UkupnoPrimke, SUM(x.MSU) as UkupnoMSU, SUM(x.Povrat) as UkupnoPovrat, SUM(x.Primka+x.MSU-x.Povrat) as UkupnoNabava, " & _
            "SUM(x.NBV) as NBV, case when SUM(x.Primka+x.MSU-x.Povrat)<>0 then SUM(x.NBV)/SUM(x.Primka+x.MSU-x.Povrat) else 0 end as NC, " & _
            "Artikli.Sifra, (Select MAX(EAN.EAN) from EAN where EAN.IDArtikla=x.IDArtikla) as EAN from (" & _
            "Select PrimkeG.MT, PrimkeS.IDArtikla, PrimkeS.Kolicina as Primka, 0 as MSU, 0 as Povrat, PrimkeS.Kolicina*PrimkeS.NC as NBV from PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
            "where PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 and PrimkeG.DatumZaklj between @Od and @Do " & _
            "UNION ALL Select MedjusklG.Dopremno as MT, MedjusklS.IDArtikla, 0 as Primka, MedjusklS.Kolicina as MSU, 0 as Povrat, MedjusklS.Kolicina*MedjusklS.NC as NBV from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
            "where MedjusklG.Ulaz=1 and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 and MedjusklG.DatumZaklj between @Od and @Do " & _
            "UNION ALL Select PovratG.MT, PovratS.IDArtikla, 0 as Primka, 0 as MSU, PovratS.Kolicina as Povrat, -PovratS.Kolicina*PovratS.NC as NBV from PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave " & _
            "where PovratG.Zakljuceno=1 and PovratG.Storno=0 and PovratG.DatumZaklj between @Od and @Do " & _
            ") x inner join Artikli on x.IDArtikla=Artikli.ID left join Odjeli on Artikli.Odjel=Odjeli.ID left join MT on x.MT=MT.MT " & _
            "where (x.MT=@MT or @MT=-1) and (Artikli.Odjel=@Odjel or @Odjel=-1) and (x.IDArtikla=@IDArtikla or @IDArtikla=0) " & _
            "group by x.MT, MT.NazivMT, Artikli.Odjel, Odjeli.Naziv, x.IDArtikla, Artikli.Naziv, Artikli.Sifra order by x.MT, Artikli.Naziv"
        ' Runs on the shared myConnection without opening it, so that connection must already be
        ' open.
        Dim cmd As New SqlCommand(sql, myConnection)
        cmd.Parameters.Add("@MT", SqlDbType.BigInt).Value = MT
        cmd.Parameters.Add("@Odjel", SqlDbType.BigInt).Value = Odjel
        cmd.Parameters.Add("@IDArtikla", SqlDbType.BigInt).Value = IDArtikla
        ' The time of day is stripped so the period starts at midnight of DatumOd.
        cmd.Parameters.Add("@Od", SqlDbType.DateTime).Value = DatumOd.Date
        ' Midnight of the next day minus one second, so documents closed at any time on DatumDo
        ' count: a DatumDo of the 30th gives the 30th at 23:59:59.
        cmd.Parameters.Add("@Do", SqlDbType.DateTime).Value = DatumDo.Date.AddDays(1).AddSeconds(-1)
        Dim dt As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        Return dt
    End Function

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            ' CLng of a missing selection is 0, which the query takes as a real MT or department,
            ' not as all. mIDArtikla is whatever the checkbox or the last EAN lookup left.
            Dim dt As DataTable = NabavaPoArtiklima(CLng(cboMT.SelectedValue), CLng(cboOdjeli.SelectedValue), mIDArtikla, dtpDatumOd.Value, dtpDatumDo.Value)
            dgv.DataSource = dt
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        ' Unchecking only enables the box; mIDArtikla stays 0 until an EAN is confirmed with
        ' Enter.
        txtEAN.Enabled = Not chkSviArtikli.Checked
        If chkSviArtikli.Checked Then
            txtEAN.Clear()
            mIDArtikla = 0
            lblNazivArtikla.Text = ml_string(5024, "ODABRANI SU SVI ARTIKLI")
        End If
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim cmd As New SqlCommand("Select Artikli.ID, Artikli.Naziv from EAN inner join Artikli on EAN.IDArtikla=Artikli.ID where EAN.EAN=@EAN", myConnection)
        cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
        Dim dt As New DataTable
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        ' An unknown EAN falls back to all articles with an empty label while the checkbox stays
        ' unchecked, so the next show lists every article.
        If dt.Rows.Count = 0 Then
            mIDArtikla = 0
            lblNazivArtikla.Text = ""
            XtraMessageBox.Show(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"), ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' If the EAN maps to more than one article, the first row returned is used.
            mIDArtikla = CLng(dt.Rows(0)("ID"))
            lblNazivArtikla.Text = dt.Rows(0)("Naziv")
        End If
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' DataSource is Nothing until the first show; after that it is the DataTable set by
        ' btnPrikazi, which the cast relies on.
        If dgv.DataSource Is Nothing OrElse CType(dgv.DataSource, DataTable).Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(5113, "NEMA PODATAKA ZA ISPIS"), ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            Dim crDoc As New SmartOffice.rptPregledNabavePoArtiklima_RF
            ' The report reads the table last shown, not a fresh query, so changing the filters
            ' without pressing show prints the earlier result.
            crDoc.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = crDoc
            crDoc.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            crDoc.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            crDoc.SetParameterValue("mNazivArtikla", ml_string(113, "NazivArtikla"))
            crDoc.SetParameterValue("mSifra", ml_string(1475, "Šifra"))
            crDoc.SetParameterValue("mUkupnoPrimke", ml_string(6540, "Ukupno primke"))
            crDoc.SetParameterValue("mUkupnoMSU", ml_string(6541, "Ukupno MSU"))
            crDoc.SetParameterValue("mUkupnoPovrat", ml_string(6544, "Ukupno povrat"))
            crDoc.SetParameterValue("mUkupnoNabava", ml_string(6545, "Ukupno nabava"))
            crDoc.SetParameterValue("mNC", ml_string(117, "NC"))
            crDoc.SetParameterValue("mNBV", ml_string(3235, "NBV"))
            crDoc.SetParameterValue("mUkupnoZaMT", ml_string(6546, "Ukupno za MT:"))
            crDoc.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))
            crDoc.SetParameterValue("NaslovDokumenta", ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA"))
            crDoc.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            crDoc.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            crDoc.SetParameterValue("Tel", mTelefon)
            crDoc.SetParameterValue("Fax", mFax)
            crDoc.SetParameterValue("Ziro", mZiro)
            crDoc.SetParameterValue("MB", mMB)
            crDoc.SetParameterValue("OIB", mOIB)
            crDoc.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            crDoc.SetParameterValue("mFax", ml_string(23, "Fax:"))
            crDoc.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            crDoc.SetParameterValue("mMB", ml_string(3393, "MB:"))
            crDoc.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            ' The header shows the combo text, so the 'all' row prints its own caption.
            crDoc.SetParameterValue("MT", cboMT.Text)
            crDoc.SetParameterValue("DatumOd", dtpDatumOd.Value)
            crDoc.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' Stamps the program version, the machine, the Windows user and the print time.
            crDoc.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            ' Show is not modal, so this handler returns while the viewer stays open with crDoc as
            ' its source.
            frmCR.Show()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
