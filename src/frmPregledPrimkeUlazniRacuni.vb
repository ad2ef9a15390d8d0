' Lists closed, non-cancelled goods receipts dated within a chosen period, either those whose
' items are linked to an incoming invoice or those that are not, optionally for one cost centre,
' and prints the list as a Crystal report. On load, the cost-centre combo is filled with the
' active cost centres plus a synthetic code 0 meaning all of them, and the dates are set to the
' current month. Showing the list picks one of four SQL queries and binds the result, kept in
' mTable, to the grid. Printing reads whatever the grid is bound to, so the list must be shown
' first. Changing any filter clears mTable, which empties both the grid and anything printed
' before the list is shown again.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmPregledPrimkeUlazniRacuni

    ''' <summary>
    ''' Result of the last query. btnPrikazi_Click replaces it, and the grid and the report read it
    ''' through the grid's DataSource. The filter handlers clear it in place, so it stays Nothing
    ''' only until the list is first shown.
    ''' </summary>
    Dim mTable As DataTable = Nothing

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        Me.Close()

    End Sub

    Private Sub frmPregledPrimkiPoDobavljacu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Dim SQLstring As String
        Dim dt As DataTable
        '
        SQLstring = "SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT"
        ' The UNION also removes duplicates, so the synthetic row 0 appears once even though its
        ' SELECT runs over every MT row; it appears only if MT holds at least one row. ORDER BY MT
        ' places code 0 before any positive codes.
        dt = SelectResult(SQLstring, Nothing, True)
        '
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The stored default falls back to "0", and Val returns 0 for text that is not numeric, so
        ' a missing or bad setting selects the all-cost-centres row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        '
        dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        ' DaysInMonth gives the last day, so in a 30-day month the range runs from day 1 to day 30
        ' of the current month.
        dtpDatumDo.Value = DateSerial(Now.Year, Now.Month, DateTime.DaysInMonth(Now.Year, Now.Month))
        '
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Dim SQLstring As String '
        Dim r As Integer
        Dim ex As Exception
        ' DoEvents lets the form repaint before the blocking query runs. The empty Catch keeps a
        ' failure at this step from stopping the query.
        Try : poruka_radim(False, "", "") : Application.DoEvents() : Catch ex : End Try
        '
        SQLstring = ""
        '
        r = If(cboMT.SelectedValue = 0, 0, 1)
        '
        Try
            ' r is 0 when the synthetic all-cost-centres row is selected and 1 for a real code.
            ' Within each branch, the radio buttons choose between receipts linked to invoices and
            ' receipts not linked.
            Select Case r
                Case 0
                    ' The INNER JOIN to UlazniRacuni and IDULRacuna <> 0 keep only receipt items
                    ' linked to an invoice. GROUP BY collapses several items of the same receipt
                    ' and invoice into one row, so a receipt split across two invoices yields two
                    ' rows. The end date gets 23:59:59 so receipts from any time on the last day
                    ' still match. With all cost centres selected, only active cost centres are
                    ' included.
                    If rbPregledano.Checked = True Then
                        '
                        'sve primke, sve MT, svi pregledani
                        SQLstring = " SELECT MT.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.Datum, Adresar.ID, Adresar.NazivTvrtke," & _
                                    " UlazniRacuni.DatumKnjizenja, UlazniRacuni.BrojDok, " & _
                                    " UlazniRacuni.BrojUlRacuna, UlazniRacuni.IznosUlRacuna, UlazniRacuni.Porez " & _
                                    " FROM PrimkeG INNER JOIN " & _
                                    " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave INNER JOIN " & _
                                    " Adresar ON PrimkeG.PartnerID = Adresar.ID INNER JOIN " & _
                                    " MT ON PrimkeG.MT = MT.MT INNER JOIN " & _
                                    " UlazniRacuni ON PrimkeS.IDULRacuna = UlazniRacuni.ID " & _
                                    " WHERE PrimkeG.DATUM BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                    " AND PrimkeS.IDULRacuna <> 0 And PrimkeG.zakljuceno = 1 And PrimkeG.storno = 0 " & _
                                    " and MT.Aktivan=1 " & _
                                    " Group by MT.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.Datum, Adresar.ID, Adresar.NazivTvrtke," & _
                                    " UlazniRacuni.DatumKnjizenja, UlazniRacuni.BrojDok, " & _
                                    " UlazniRacuni.BrojUlRacuna, UlazniRacuni.IznosUlRacuna, UlazniRacuni.Porez "
                        '
                    ElseIf rbNepregledano.Checked = True Then
                        '
                        'sve primke, sve MT, svi nepregledani
                        SQLstring = " SELECT MT.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.Datum, Adresar.ID, Adresar.NazivTvrtke," & _
                                " UlazniRacuni.DatumKnjizenja, 0 as BrojDok, " & _
                                " UlazniRacuni.BrojUlRacuna, UlazniRacuni.IznosUlRacuna, UlazniRacuni.Porez " & _
                                " FROM PrimkeG INNER JOIN " & _
                                " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave INNER JOIN " & _
                                " Adresar ON PrimkeG.PartnerID = Adresar.ID INNER JOIN " & _
                                " MT ON PrimkeG.MT = MT.MT LEFT JOIN " & _
                                " UlazniRacuni ON PrimkeS.IDULRacuna = UlazniRacuni.ID " & _
                                " WHERE PrimkeG.DATUM BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                " AND PrimkeS.IDULRacuna = 0 And PrimkeG.zakljuceno = 1 And PrimkeG.storno = 0 " & _
                                " and MT.Aktivan=1 " & _
                                " Group by MT.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.Datum, Adresar.ID, Adresar.NazivTvrtke," & _
                                " UlazniRacuni.DatumKnjizenja, UlazniRacuni.BrojUlRacuna, UlazniRacuni.IznosUlRacuna, UlazniRacuni.Porez "
                        '
                    End If
                    '
                Case 1
                    ' Filters on PrimkeG.MT instead of MT.Aktivan, so the rows depend only on the
                    ' selected code. The combo offers only cost centres that were active at load
                    ' time.
                    If rbPregledano.Checked = True Then
                        '
                        'sve primke, odabrani MT, svi pregledani
                        SQLstring = " SELECT MT.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.Datum, Adresar.ID, Adresar.NazivTvrtke," & _
                                     " UlazniRacuni.DatumKnjizenja, UlazniRacuni.BrojDok, " & _
                                     " UlazniRacuni.BrojUlRacuna, UlazniRacuni.IznosUlRacuna, UlazniRacuni.Porez " & _
                                     " FROM PrimkeG INNER JOIN " & _
                                     " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave INNER JOIN " & _
                                     " Adresar ON PrimkeG.PartnerID = Adresar.ID INNER JOIN " & _
                                     " MT ON PrimkeG.MT = MT.MT INNER JOIN " & _
                                     " UlazniRacuni ON PrimkeS.IDULRacuna = UlazniRacuni.ID " & _
                                     " WHERE PrimkeG.MT=" & CInt(cboMT.SelectedValue) & _
                                     " AND PrimkeG.DATUM BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                     " AND PrimkeS.IDULRacuna <> 0 And PrimkeG.zakljuceno = 1 And PrimkeG.storno = 0 " & _
                                     " Group by MT.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.Datum, Adresar.ID, Adresar.NazivTvrtke," & _
                                     " UlazniRacuni.DatumKnjizenja, UlazniRacuni.BrojDok, " & _
                                     " UlazniRacuni.BrojUlRacuna, UlazniRacuni.IznosUlRacuna, UlazniRacuni.Porez "
                        '
                    ElseIf rbNepregledano.Checked = True Then
                        '
                        'sve primke, odabrani MT, svi nepregledani
                        SQLstring = " SELECT MT.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.Datum, Adresar.ID, Adresar.NazivTvrtke," & _
                                    " UlazniRacuni.DatumKnjizenja, 0 as BrojDok, " & _
                                    " UlazniRacuni.BrojUlRacuna, UlazniRacuni.IznosUlRacuna, UlazniRacuni.Porez " & _
                                    " FROM PrimkeG INNER JOIN " & _
                                    " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave INNER JOIN " & _
                                    " Adresar ON PrimkeG.PartnerID = Adresar.ID INNER JOIN " & _
                                    " MT ON PrimkeG.MT = MT.MT LEFT JOIN " & _
                                    " UlazniRacuni ON PrimkeS.IDULRacuna = UlazniRacuni.ID " & _
                                    " WHERE PrimkeG.MT=" & CInt(cboMT.SelectedValue) & _
                                    " AND PrimkeG.DATUM BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                    " AND PrimkeS.IDULRacuna = 0 And PrimkeG.zakljuceno = 1 And PrimkeG.storno = 0 " & _
                                    " Group by MT.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.Datum, Adresar.ID, Adresar.NazivTvrtke," & _
                                    " UlazniRacuni.DatumKnjizenja, " & _
                                    " UlazniRacuni.BrojUlRacuna, UlazniRacuni.IznosUlRacuna, UlazniRacuni.Porez "
                        '
                    End If
                    '
            End Select
            '
            mTable = SelectResult(SQLstring, Nothing, True)
            ' Binding mTable makes the grid and a later print share the same table object, which
            ' is why clearing it in the filter handlers empties both.
            dgvPrimkeUlRacuniPregledano.DataSource = mTable
            ' The True call closes the pairing with the False call made before the query and is
            ' also made on the error path, so each outcome issues both calls.
            poruka_radim(True, "", "")
        Catch ex
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, "Primke pregledano/nepregledano", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        '
    End Sub

    ''' <summary>
    ''' Builds the report from the rows currently bound to the grid, not from a fresh query. The
    ''' radio button therefore only sets the title, and the cost centre and period printed are the
    ''' current control values, which can differ from those used when the list was shown.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Dim ex As Exception

        ' prikaz stranice aplikacije sa porukom o tijeku rada
        Try : poruka_radim(False, "", "") : Application.DoEvents() : Catch ex : End Try

        '--------------- ispis
        Try
            '
            Dim rpt As New rptPrimkePregledano2()
            Dim RN As String
            '
            If rbPregledano.Checked = True Then
                ' Each ml_string call takes a numeric key and the text to use as its default.
                RN = MLString.ml_string(5092, "PREGLEDANE PRIMKE")
            Else
                RN = MLString.ml_string(5093, "NEPREGLEDANE PRIMKE")
            End If
            '
            rpt.SetDataSource(dgvPrimkeUlRacuniPregledano.DataSource)
            ' frmCR is a single shared viewer form. The report is attached before its parameters
            ' are filled, and all of them are set before the form is shown.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            '
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            rpt.SetParameterValue("mBrRN", MLString.ml_string(2167, "Broj računa:"))
            rpt.SetParameterValue("mDatumKnjizenja", MLString.ml_string(2621, "Datum knjiženja:"))
            rpt.SetParameterValue("mIznosPoreza", MLString.ml_string(2849, "Iznos poreza:"))
            rpt.SetParameterValue("mIznosRN", MLString.ml_string(1038, "Iznos računa:"))
            rpt.SetParameterValue("mBrPrimke", MLString.ml_string(2479, "Broj primke:"))
            rpt.SetParameterValue("mDatumPrimke", MLString.ml_string(6608, "Datum primke:"))
            rpt.SetParameterValue("VrstaDok", RN)
            '
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("MT", cboMT.Text)
            ' The footer joins the major, minor and build parts of the application version with
            ' the machine name, the Windows user and the current time formatted as day.month.year
            ' hours:minutes:seconds.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            '
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
            '
        Catch ex

            ' maknuti pasicu poruka
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, "Primke pregledano/nepregledano", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown

        ' Chr(Keys.Tab) is the tab character, so Enter moves focus to the next control as Tab
        ' would. The date pickers and radio buttons below use the same handler body.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(Keys.Tab))

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(Keys.Tab))

    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(Keys.Tab))

    End Sub

    Private Sub rbPregledano_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbPregledano.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(Keys.Tab))

    End Sub

    Private Sub rbNepregledano_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbNepregledano.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(Keys.Tab))

    End Sub

    ''' <summary>
    ''' Clearing the rows in place, instead of setting mTable to Nothing, keeps the grid bound to
    ''' the same table. This way the old rows disappear as soon as a filter changes and cannot be
    ''' printed under the new filters.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        'obrisati postojeci grid
        If IsNothing(mTable) = False Then mTable.Clear()
    End Sub

    Private Sub rbPregledano_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPregledano.CheckedChanged
        'obrisati postojeci grid
        If IsNothing(mTable) = False Then mTable.Clear()
    End Sub

    Private Sub rbNepregledano_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbNepregledano.CheckedChanged
        'obrisati postojeci grid
        If IsNothing(mTable) = False Then mTable.Clear()
    End Sub

    Public Sub New()
        ' InitializeComponent has to run before postavi_boje, because the colours are applied to
        ' controls that the designer code creates. Localizer.Active is shared, so assigning it
        ' affects DevExpress editors throughout the application, not only this form.
        MyBase.New()
        '
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        '
        ' postavljanje boja pozadine forme i tekst boxova
        Me.BackColor = postavi_boje(Me)
        '
        ' control boxes localizer
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
