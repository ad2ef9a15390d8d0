' Load fills the cost-centre and supplier lists, each with an extra row of value 0 meaning all,
' and sets the period to the current month. Both buttons pass the same four filter values to
' UlazRobe, and printing also passes them to UlazRobeFin. Both queries run through Upit on the
' shared myConnection, which must already be open, because Upit does not open it. An error in
' either button is caught and shown in a message box, and the grid or report is left as it was.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Goods received over a period: the lines of the closed, not cancelled receipts (PrimkeG/PrimkeS)
''' summed per article, for one cost centre or all and one supplier or all, printed through
''' rpt_pregled_ulaza with its tax recapitulation in the subreport subrptFin.
''' </summary>
Public Class frm_pregled_ulaza_robe

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frm_pregled_ulaza_robe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 0 stands for all cost centres and all suppliers, as in frmPregledNabavePoDobavljacu.
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        ' SelectedValue is the MT number, or 0 for all, which Upit turns into no cost-centre
        ' filter.
        cboMT.ValueMember = "MT"
        ' As with MT, the 0 row comes from every Adresar row and is reduced to one by UNION, so it
        ' exists only while Adresar has rows.
        cboDobavljac.DataSource = SelectResult("Select ID, NazivTvrtke from Adresar where Dobavljac=1 UNION Select 0 as ID, '_ SVI DOBAVLJAČI' as NazivTvrtke from Adresar order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"
        ' DaysInMonth gives the last day, so in February 2024 the range is 1.2. to 29.2.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    ''' <summary>
    ''' One row per article: quantity and the purchase, margin, VAT, retail and packaging values of
    ''' the receipt lines (the per-unit amounts of PrimkeS times the quantity).
    ''' </summary>
    Public Shared Function UlazRobe(ByVal MT As Long, ByVal Dobavljac As Long, ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        ' Grouping also by PDVStopa means an article received at two VAT rates yields two rows.
        ' EAN is not grouped, so MAX picks one value per row.
        Return Upit("Select PrimkeS.IDArtikla, MAX(PrimkeS.EAN) as EAN, Artikli.Naziv as naziv, SUM(PrimkeS.Kolicina) as kolicina, " & _
                    "SUM(PrimkeS.Kolicina*PrimkeS.NC) as nc, SUM(PrimkeS.Kolicina*PrimkeS.MarzaIznos) as marza, PrimkeS.PDVStopa as pdv_posto, " & _
                    "SUM(PrimkeS.Kolicina*PrimkeS.PDVIznos) as pdv_iznos, SUM(PrimkeS.Kolicina*PrimkeS.MPC) as mpv, SUM(PrimkeS.Kolicina*PrimkeS.Ambalaza) as ambalaza " & _
                    "from PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave inner join Artikli on PrimkeS.IDArtikla=Artikli.ID " & _
                    "where PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 and PrimkeG.DatumZaklj between @Od and @Do " & _
                    "and (PrimkeG.MT=@MT or @MT=0) and (PrimkeG.PartnerID=@Dobavljac or @Dobavljac=0) " & _
                    "group by PrimkeS.IDArtikla, Artikli.Naziv, PrimkeS.PDVStopa order by Artikli.Naziv", MT, Dobavljac, DatumOd, DatumDo)
    End Function

    ''' <summary>The same lines summed per VAT rate, for the subreport.</summary>
    Public Shared Function UlazRobeFin(ByVal MT As Long, ByVal Dobavljac As Long, ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        ' The base per unit is retail price less packaging and VAT. For example, MPC 12.50,
        ' Ambalaza 0.50, PDVIznos 2.40 and quantity 2 give (12.50 - 0.50 - 2.40) * 2 = 19.20.
        Return Upit("Select PrimkeS.PDVStopa as pdv_posto, SUM(PrimkeS.Kolicina*(PrimkeS.MPC-PrimkeS.Ambalaza-PrimkeS.PDVIznos)) as osnovica, " & _
                    "SUM(PrimkeS.Kolicina*PrimkeS.PDVIznos) as pdv_iznos, SUM(PrimkeS.Kolicina*PrimkeS.MPC) as mp_iznos " & _
                    "from PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
                    "where PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 and PrimkeG.DatumZaklj between @Od and @Do " & _
                    "and (PrimkeG.MT=@MT or @MT=0) and (PrimkeG.PartnerID=@Dobavljac or @Dobavljac=0) " & _
                    "group by PrimkeS.PDVStopa order by PrimkeS.PDVStopa", MT, Dobavljac, DatumOd, DatumDo)
    End Function

    Private Shared Function Upit(ByVal sql As String, ByVal MT As Long, ByVal Dobavljac As Long, ByVal DatumOd As Date, ByVal DatumDo As Date) As DataTable
        Dim cmd As New SqlCommand(sql, myConnection)
        cmd.Parameters.Add("@MT", SqlDbType.BigInt).Value = MT
        cmd.Parameters.Add("@Dobavljac", SqlDbType.BigInt).Value = Dobavljac
        cmd.Parameters.Add("@Od", SqlDbType.DateTime).Value = DatumOd.Date
        ' Moves the end to the last second of the day, so DatumDo 31.05. becomes 31.05. 23:59:59
        ' and BETWEEN still includes receipts closed during that day.
        cmd.Parameters.Add("@Do", SqlDbType.DateTime).Value = DatumDo.Date.AddDays(1).AddSeconds(-1)
        Dim dt As New DataTable
        ' The reader is closed before returning, so the shared connection can run the next
        ' command, as printing does right after this.
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        Return dt
    End Function

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            ' CLng expects a numeric SelectedValue, so an empty list throws here and the catch
            ' below reports it.
            Dim dt As DataTable = UlazRobe(CLng(cboMT.SelectedValue), CLng(cboDobavljac.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value)
            dgv.DataSource = dt
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' The data is read again from the current filters, not taken from the grid, so
            ' printing works without pressing Prikazi first.
            Dim dt As DataTable = UlazRobe(CLng(cboMT.SelectedValue), CLng(cboDobavljac.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value)
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5113, "NEMA PODATAKA ZA ISPIS"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim rpt As New rpt_pregled_ulaza
            rpt.SetDataSource(dt)
            ' The subreport gets the same filters, so its VAT totals cover exactly the lines of
            ' the main report.
            rpt.Subreports("subrptFin").SetDataSource(UlazRobeFin(CLng(cboMT.SelectedValue), CLng(cboDobavljac.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value))
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("NazivDokumenta", "PREGLED ULAZA ROBE")
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("Dobavljac", cboDobavljac.Text)
            rpt.SetParameterValue("mDobavljac", ml_string(520, "Dobavljač:"))
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            rpt.SetParameterValue("_EAN", "EAN")
            rpt.SetParameterValue("_naziv", ml_string(61, "Naziv"))
            rpt.SetParameterValue("_kolicina", ml_string(446, "Količina"))
            rpt.SetParameterValue("_nc", ml_string(117, "NC"))
            rpt.SetParameterValue("_marza", "Marža")
            rpt.SetParameterValue("_pdv_posto", "PDV %")
            rpt.SetParameterValue("_pdv_iznos", "PDV")
            rpt.SetParameterValue("_mpv", "MPV")
            rpt.SetParameterValue("_ambalaza", "Ambalaža")
            ' The footer carries the program version as major.minor.build, the computer, the
            ' Windows user and the print time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            ' Show is not modal, so this form stays usable while the report is open.
            frmCR.Show()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
