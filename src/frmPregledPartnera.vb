' Form for reviewing customer turnover: it loads cost-centre (MT) and customer lists, runs one
' grouped query for the chosen MT, customer and date range, and shows the rows in a grid. Each
' customer gets a total row, then per-MT subtotals, each followed by its payment-type amounts. The
' print button sends the rows already in the grid to a Crystal report, together with the MT text
' and dates saved at load time. Show must therefore succeed before printing means anything.
Imports CrystalDecisions.CrystalReports.Engine
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.ViewInfo

Public Class frmPregledPartnera

    ''' <summary>
    ''' These three fields are set together only after a successful load in btnPrikazi_Click and are
    ''' read only by btnIspis_Click. The printed header therefore describes the grid's rows, not
    ''' whatever the controls show now.
    ''' </summary>
    Private mPrikazMT As String = ""
    Private mPrikazOd As Date
    Private mPrikazDo As Date

    Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is a shared DevExpress setting, so opening this form switches the
        ' localizer for every DevExpress editor in the application.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    
   
    Private Sub frmPregledPartnera_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        ' The two constant rows are selected from MT, so UNION (not UNION ALL) is what collapses
        ' their per-row repeats into one each. Ordering by MT puts -1 and 0 ahead of the real
        ' centres.
        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT UNION SELECT 0 as MT, 'GRUPE MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The -1 row acts as the "all customers" choice, because the display query skips the
        ' customer filter when the value is -1. Its leading space sorts it ahead of names starting
        ' with a letter or digit, so index 0 below normally selects it.
        cboDobavljac.DataSource = SelectResult("Select ID, NazivTvrtke from Adresar WHERE Kupac = 1 and Aktivan = 1 Union all Select -1 as ID, ' SVI KUPCI' as NazivTvrtke order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"

        ' The stored default goes through Val, so a missing or non-numeric setting becomes 0, the
        ' "groups" row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        If cboDobavljac.Items.Count > 0 Then
            cboDobavljac.SelectedIndex = 0
        End If
       
        ' The range defaults to the current calendar month. For a 30-day month it runs from the
        ' 1st to the 30th at 23:59:59; the end value is built as text and converted back to a Date
        ' on assignment.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, date.Now.Month, date.DaysInMonth(Date.Now.Year, date.Now.Month)) & " 23:59:59"
        

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting the whole text on focus lets typed input replace the current choice.
        cboMT.Select(0, Len(cboMT.Text))

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab, so the user can move through the filter fields with Enter
            ' alone.
            SendKeys.Send(vbTab)

        End If
    End Sub
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub
    Private Sub cboDobavljac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus
        cboDobavljac.Select(0, Len(cboDobavljac.Text))

    End Sub

    Private Sub cboDobavljac_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDobavljac.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub
    Private Sub cboDobavljac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus
    End Sub
    Private Sub cboDobavljac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.SelectedIndexChanged

    End Sub
    Private Sub dtpDatumOd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub

   
    Private Sub btnPrikazi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim dt As DataTable = Nothing
        Try
            ' Three blocks are tagged redosljed 0, 1 and 2: a per-customer total, per customer+MT
            ' subtotals, and per customer+MT+payment-type sums. A filter value of -1 makes its OR
            ' clause true, which switches that filter off. Line amounts apply the item discount
            ' and then the header discount; for example, qty 2 × 10 with 10% gives 18, and a 5%
            ' header discount makes it 17.1. The name falls back to AdresarEvidencijski when
            ' Adresar has no match. Payment sums of zero are dropped, and kupac 0 is excluded. The
            ' ORDER BY places each customer's total first, then every MT subtotal followed by its
            ' payment rows.
            dt = SelectResult("SELECT nazivtvrtke,nazivmt,mt,ukupno   FROM ( SELECT 0 redosljed,rg.kupac,ISNULL(MAX(a.NazivTvrtke),MAX(av.Naziv )) NazivTvrtke ,0 mt,'*** UKUPNO ***' NazivMT ,SUM(rs.iznos*(1-(rg.Popust/100))) ukupno  ,0 idplacanja " & _
                             "FROM dbo.MPRGlava rg LEFT JOIN (SELECT ID,SUM((kolicina*mpc*(1-(Popust /100) ))) iznos FROM dbo.MPRStavke GROUP BY id) rs ON rg.id=rs.id LEFT JOIN dbo.MT ON rg.mt=mt.mt LEFT JOIN dbo.Adresar A ON rg.kupac=a.ID LEFT JOIN dbo.AdresarEvidencijski  AV ON rg.kupac=AV.ID WHERE (rg.kupac=" & CLng(cboDobavljac.SelectedValue) & " OR " & CLng(cboDobavljac.SelectedValue) & "=-1) AND (rg.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1) AND rg.datum BETWEEN '" & Format$(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format$(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                             "GROUP BY rg.kupac " & _
                             "UNION ALL " & _
                             "SELECT 1 redosljed,rg.kupac,'' NazivTvrtke ,rg.mt,MAX(mt.NazivMT) NazivMT ,SUM(rs.iznos*(1-(rg.Popust/100))) ukupno  ,0 idplacanja " & _
                             "FROM dbo.MPRGlava rg  " & _
                             "LEFT JOIN (SELECT ID,SUM((kolicina*mpc*(1-(Popust /100) ))) iznos FROM dbo.MPRStavke GROUP BY id) rs ON rg.id=rs.id " & _
                             "LEFT JOIN dbo.MT ON rg.mt=mt.mt " & _
                             "WHERE (rg.kupac=" & CLng(cboDobavljac.SelectedValue) & " OR " & CLng(cboDobavljac.SelectedValue) & "=-1) AND (rg.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1) AND rg.datum BETWEEN '" & Format$(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format$(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                             "GROUP BY rg.kupac,rg.mt " & _
                             "UNION ALL " & _
                             "SELECT TOP 100 PERCENT 2 redosljed,rg.Kupac,'' NazivTvrtke ,rg.mt,'     - ' + MAX(vp.Naziv) NazivMT ,SUM(rp.IznPlacanja) Ukupno,rp.IDPlacanja idplacanja " & _
                             "FROM dbo.MPRGlava rg  " & _
                             "LEFT JOIN (SELECT ID,SUM((kolicina*mpc*(1-(Popust /100) ))) iznos FROM dbo.MPRStavke GROUP BY id) rs ON rg.id=rs.id " & _
                             "LEFT JOIN (SELECT ID,IDPlacanja, SUM(Iznos) IznPlacanja  FROM dbo.MPRPlacanja GROUP BY id,IDPlacanja ) rp ON rg.id=rp.ID  " & _
                             "LEFT JOIN dbo.VrstePlacanja vp ON rp.IDPlacanja =vp.id " & _
                             "LEFT JOIN dbo.MT ON rg.mt=mt.mt " & _
                             "WHERE (rg.kupac=" & CLng(cboDobavljac.SelectedValue) & " OR " & CLng(cboDobavljac.SelectedValue) & "=-1) AND (rg.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1) AND rg.datum BETWEEN '" & Format$(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format$(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                             "GROUP BY rg.kupac,rg.mt,rp.IDPlacanja HAVING SUM(rp.IznPlacanja)<>0 " & _
                             ") Kupac " & _
                             "WHERE(kupac.Kupac <> 0) " & _
                             "ORDER BY kupac,mt,redosljed,idplacanja ", Nothing, True)
            dgv.DataSource = dt
            ' Reached only when the query succeeded. On failure the previous grid contents and
            ' snapshot remain paired.
            mPrikazMT = cboMT.Text
            mPrikazOd = dtpDatumOd.Value
            mPrikazDo = dtpDatumDo.Value

            ' Clearing the selection stops the grid from highlighting its first row after a
            ' rebind.
            dgv.ClearSelection()
        Catch ex As Exception
            ' The error is shown with the database message appended, and the grid keeps whatever
            ' it held before.
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !") & vbNewLine & ex.Message, ml_string(3417, "PREGLED PRODAJE KOMISIONE ROBE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

  
    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Any failure in the busy indicator or in DoEvents is swallowed so that printing still
            ' proceeds. DoEvents lets the form repaint before the report is built.
            poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception
        End Try

        Try
            ' initialize the crystal report object
            Dim rpt As New rptPregledPrometaPartnera
            ' Prints the rows last loaded by btnPrikazi, not a fresh query. The MT and date
            ' parameters below are the ones those rows were loaded for.
            rpt.SetDataSource(dgv.DataSource)

            ' assign it to viewer report source
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' These parameters carry only translated caption text for the report's labels, each
            ' with a fallback in the code.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mNazivKupca", ml_string(2134, "Naziv kupca"))
            rpt.SetParameterValue("mMTVrstaPlacanja", ml_string(2135, "MT/Vrsta plaćanja"))
            rpt.SetParameterValue("mIznos", ml_string(633, "Iznos"))

            rpt.SetParameterValue("NaslovDokumenta", ml_string(6563, "PREGLED PROMETA PARTNERA"))

            ' The company header values come from shared module-level variables, not from this
            ' form.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            rpt.SetParameterValue("OIB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            rpt.SetParameterValue("MT", mPrikazMT)
            rpt.SetParameterValue("DatumOd", mPrikazOd)
            rpt.SetParameterValue("DatumDo", mPrikazDo)

            ' The footer line combines the application's major.minor.build version, machine name,
            ' user name and the current timestamp.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & _
                                ", " & My.Computer.Name + ", " & My.User.Name + ", " + Format$(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized

            ' Show is modeless, so this method returns while the viewer stays open. The indicator
            ' is reset right after rather than when the viewer closes.
            frmCR.Show()
            poruka_radim(True, "", "")


        Catch ex As Exception
            ' The indicator is reset before the error box, so it is not left active when report
            ' setup fails.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !") & vbNewLine & ex.Message, ml_string(6563, "PREGLED PROMETA PARTNERA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

   
End Class
