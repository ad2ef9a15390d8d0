' Sums sales per operator over a date range, filtered by cost centre (cboMT) and till (cboKasa),
' shows the payment-type totals of the chosen operator, and prints a report of per-operator,
' per-payment-type totals. Load fills the cost-centre list, the current month's dates and the till
' list, and each cost-centre change rebuilds the till list. btnPrikazi fills dgOperateri, and
' entering or clicking one of its rows runs PrikaziPlacanja, which reads that grid's selected row.
' All three queries build the same filter, where value 0 in either combo adds no condition. Each
' report goes to the frmCR viewer, and the report it replaces is disposed, as is the last one when
' the viewer closes.
Imports DevExpress.XtraEditors

Public Class frmPregledPoOperaterima

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is static, so this localizer applies to every DevExpress control in the
        ' application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledPoOperaterima_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim tblMT As DataTable
        ' UNION adds one pseudo-row with MT 0 (duplicates collapse), and order by MT puts it ahead
        ' of positive MT numbers. If the MT table is empty, that row disappears too, because it is
        ' selected from MT.
        tblMT = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, '  SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = tblMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' First day of the current month; the next assignment takes the last day from DaysInMonth,
        ' so a 30-day month gives day 30.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)

        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
        Try
            ' This block repeats cboMT_SelectedIndexChanged; change both together. MT 0 lists
            ' every till and locks the till box on its "all" row, which sorts first with BrBrivovik 0.
            If cboMT.SelectedValue = 0 Then
                cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik UNION SELECT 0 as MT, 0 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik order by BrBrivovik", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.Enabled = False
            Else
                ' The "all" row reads from Brivovik with the same MT condition, so an MT with no
                ' tills yields an empty list, not a lone "all" row.
                cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, 0 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Try
            Dim _mt As String = ""
            Dim _kasa As String = ""

            If cboMT.SelectedValue = 0 Then
                _mt = ""
            Else
                ' The leading and trailing spaces keep the fragment separated from the SQL text it
                ' is spliced between.
                _mt = " and MPRGlava.MT=" & CLng(cboMT.SelectedValue) & " "
            End If
            If cboKasa.SelectedValue = 0 Then
                _kasa = ""
            Else
                _kasa = " and Kasa=" & CLng(cboKasa.SelectedValue) & " "
            End If


            ' Each line is worth quantity × price, less the line discount and then the header
            ' discount. For example, 2 × 50 with 10% and 5% gives 100 × 0.9 × 0.95 = 85.5. The
            ' upper bound '23:59:59' takes in the whole last day. The right join keeps operators
            ' with sales even if Operateri has no row for them, in which case Naziv is null.
            dgOperateri.DataSource = SelectResult("select Operater, ImeOperatera as Naziv, Izn  as Iznos from Operateri right join (select Operater, sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-MPRStavke.Popust/100)*(1-MPRGlava.Popust/100)) as Izn from Mprglava INNER JOIN MprStavke On MprGlava.ID=MprStavke.ID inner join MT on MPRGlava.MT=MT.MT where Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _mt & _kasa & " and MT.Aktivan=1 group by MprGlava.Operater)X on Operateri.ID=x.Operater order by ImeOperatera ", Nothing, True)
            ' SelectedRows is now empty, so a PrikaziPlacanja call before the user picks a row
            ' fails on SelectedRows(0) and empties dgPlacanja through its Catch.
            dgOperateri.ClearSelection()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5059, "Greška pri pregledu operatera"), ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Totals payments per payment type for the operator in the first selected row of dgOperateri,
    ''' using the same date, MT and till filters as btnPrikazi_Click. The inner join drops payment
    ''' IDs that have no VrstePlacanja row.
    ''' </summary>
    Sub PrikaziPlacanja()
        Try
            Dim _mt As String = ""
            Dim _kasa As String = ""

            If cboMT.SelectedValue = 0 Then
                _mt = ""
            Else
                _mt = " and MPRGlava.MT=" & CLng(cboMT.SelectedValue) & " "
            End If
            If cboKasa.SelectedValue = 0 Then
                _kasa = ""
            Else
                _kasa = " and Kasa=" & CLng(cboKasa.SelectedValue)
            End If

            dgPlacanja.DataSource = SelectResult("Select IDPlacanja, Naziv, Iznos from (" & _
            "select IDPlacanja, sum(Iznos) as Iznos from mprglava " & _
            "inner join mprplacanja on mprglava.ID=MprPlacanja.ID " & _
            "inner join MT on MPRGlava.MT=MT.MT " & _
            "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _mt & _kasa & " and MT.Aktivan=1 " & _
            " and Operater=" & CLng(dgOperateri.SelectedRows(0).Cells("IDOperatera").Value) & _
            " group by IDPlacanja) X " & _
            " INNER join VrstePlacanja on X.IDPlacanja=VrstePlacanja.ID order by IDPlacanja", Nothing, True)
            dgPlacanja.ClearSelection()
        Catch ex As Exception
            ' Any failure, whether no selected row, an unreadable IDOperatera cell or a query
            ' error, leaves the payment grid empty rather than stale.
            dgPlacanja.DataSource = Nothing
        End Try
    End Sub

    Private Sub dgOperateri_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOperateri.CellEnter
    End Sub

    Private Sub dgOperateri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgOperateri.Click
        ' RowEnter runs the same method, so a mouse click that also enters a row runs the query
        ' twice.
        PrikaziPlacanja()
    End Sub

    Private Sub dgOperateri_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOperateri.CellContentClick

    End Sub

    Private Sub dgOperateri_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOperateri.RowEnter
        PrikaziPlacanja()
    End Sub

    ''' <summary>
    ''' Keeps cboKasa in step with cboMT. MT 0 lists every till and locks cboKasa on its "all" row;
    ''' any other MT lists only its own tills and lets the user choose.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        Try
            If cboMT.SelectedValue = 0 Then
                cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik UNION SELECT 0 as MT, 0 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik order by BrBrivovik", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.Enabled = False
            Else
                cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, 0 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Called with False before the work and with True on both the success and the error
            ' path. DoEvents lets pending messages be handled before the blocking query runs.
            poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            Dim _mt As String = ""
            Dim _kasa As String = ""

            If cboMT.SelectedValue = 0 Then
                _mt = ""
            Else
                _mt = " and MPRGlava.MT=" & CLng(cboMT.SelectedValue) & " "
            End If
            If cboKasa.SelectedValue = 0 Then
                _kasa = ""
            Else
                _kasa = " and Kasa=" & CLng(cboKasa.SelectedValue)
            End If

            Dim crtable As DataTable = Nothing
            ' Groups by operator and payment type, then names them. The left join keeps operators
            ' missing from Operateri, and the inner join drops unknown payment types. Ordering by
            ' operator ID keeps each operator's rows together for the report.
            crtable = SelectResult("select y.ID, ImeOperatera, IDPlacanja, Naziv, Iznos from " & _
             "(select Operateri.ID, ImeOperatera, IDPlacanja, Iznos from " & _
            "(select Operater, IDPlacanja, sum(Iznos) as Iznos from mprglava " & _
            "inner join mprplacanja on mprglava.ID=MprPlacanja.ID " & _
            "inner join MT on MPRGlava.MT=MT.MT " & _
            "where MprGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _mt & _kasa & "and MT.Aktivan=1 " & _
            "group by Operater, IDPlacanja )x " & _
            "left join Operateri on X.Operater=Operateri.ID)y " & _
            "inner join VrstePlacanja on y.IDPlacanja=VrstePlacanja.ID " & _
            "order by ID, imeoperatera,idplacanja", Nothing, True)

            Dim CrystalR As New rptPregledPoOperaterima
            CrystalR.SetDataSource(crtable)

            ' The viewer's previous report is disposed once it is replaced, so repeated printing
            ' does not keep every earlier report document alive.
            Dim prethodni As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            frmCR.CrystalReportViewer1.ReportSource = CrystalR
            If prethodni IsNot Nothing AndAlso prethodni IsNot CrystalR Then prethodni.Dispose()
            ' Removing before adding leaves exactly one handler however many times the report is
            ' printed; RemoveHandler with nothing attached does nothing.
            RemoveHandler frmCR.FormClosed, AddressOf frmCR_FormClosed
            AddHandler frmCR.FormClosed, AddressOf frmCR_FormClosed

            ' Each name must match a parameter defined in rptPregledPoOperaterima; a name the
            ' report lacks makes the call fail and lands in the Catch.
            CrystalR.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            CrystalR.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            CrystalR.SetParameterValue("mNaplatnoMjesto", ml_string(6401, "Naplatno mjesto - kasa:"))
            CrystalR.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))

            CrystalR.SetParameterValue("NaslovDokumenta", ml_string(6570, "PREGLED REALIZACIJE PO OPERATERIMA"))
            CrystalR.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            CrystalR.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            CrystalR.SetParameterValue("Tel", mTelefon)
            CrystalR.SetParameterValue("Fax", mFax)
            CrystalR.SetParameterValue("Ziro", mZiro)
            CrystalR.SetParameterValue("MB", mOIB)

            CrystalR.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            CrystalR.SetParameterValue("mFax", ml_string(23, "Fax:"))
            CrystalR.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            CrystalR.SetParameterValue("mMB", ml_string(15, "OIB:"))


            ' The footer line joins version major.minor.build, machine name, user name and the
            ' current time.
            CrystalR.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' The report shows the visible combo texts, not the IDs used in the query.
            CrystalR.SetParameterValue("MT", cboMT.Text)
            CrystalR.SetParameterValue("Kasa", cboKasa.Text)
            CrystalR.SetParameterValue("DatumOd", dtpDatumOd.Value)
            CrystalR.SetParameterValue("DatumDo", dtpDatumDo.Value)
            frmCR.WindowState = FormWindowState.Maximized
            ' Show, not ShowDialog, so this form stays usable while the viewer is open.
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Detaches itself and then clears ReportSource before disposing, so the closed viewer never
    ''' points at a disposed report and a later print starts with no handler left over.
    ''' </summary>
    Private Sub frmCR_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Dim prozor As frmCR = DirectCast(sender, frmCR)
        RemoveHandler prozor.FormClosed, AddressOf frmCR_FormClosed
        Dim izvjestaj As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(prozor.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        prozor.CrystalReportViewer1.ReportSource = Nothing
        If izvjestaj IsNot Nothing Then izvjestaj.Dispose()
    End Sub
End Class
