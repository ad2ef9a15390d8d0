' Lists the closed, active calculation lines for one cost centre and year, for a single supplier
' or for all of them, and can print that list. Load fills the cost-centre and supplier combos and
' sets the year. The Prikazi button runs UcitajKalkulacije, which builds the SQL, binds the
' resulting DataTable to the grid and formats the grid's columns by position. The grid's
' DataSource is the state shared with printing: it is cleared before each query, set only when
' rows come back, and btnIspis_Click does nothing while it is Nothing.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel


Public Class frmPregledKalkulacijePoDobavljacu

    ''' <summary>
    ''' InitializeComponent has to run first so the controls exist before colouring.
    ''' Localizer.Active is a shared property, so the MsgBoxLocalizer applies to DevExpress editors
    ''' across the whole process, not just to this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledKalkulacijePoDobavljacu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only active cost centres are offered, sorted by name. DataSource is bound before
        ' DisplayMember and ValueMember are set, and SelectedValue below relies on ValueMember
        ' being "MT".
        Me.cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' The default cost centre comes from the per-user VB registry settings under
        ' "Bratenex"/"OM"/"DefMT", with "0" used when nothing is stored.
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The leading space in ' SVI DOBAVLJAČI' sorts it before names that start with a letter,
        ' so ID 0 normally heads the list. The WHERE applies only to the first SELECT, so only
        ' suppliers are listed and the ID 0 row appears if Adresar holds any row. UNION also drops
        ' duplicate ID/name pairs.
        Me.cboDobavljac.DataSource = SelectResult("SELECT ID,NazivTvrtke from Adresar WHERE Dobavljac=1 UNION SELECT 0 as ID, ' SVI DOBAVLJAČI' as NazivTvrtke from Adresar order by NazivTvrtke", Nothing, True)
        Me.cboDobavljac.DisplayMember = "NazivTvrtke"
        Me.cboDobavljac.ValueMember = "ID"

        ' The year defaults to the current calendar year. NumericUpDown throws if this falls
        ' outside its Minimum/Maximum range.
        Me.nudGodina.Value = Date.Now.Year

    End Sub

    ''' <summary>
    ''' Nothing reloads on its own. The change handlers for the combos and the year are empty, so
    ''' new filters take effect only through this button.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        UcitajKalkulacije()
    End Sub

    Private Sub UcitajKalkulacije()
        ' The busy message is raised and DoEvents lets the form repaint before the blocking query.
        ' Any failure here is swallowed so that it cannot stop the load.
        Try
            poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim sSQLquery As String

            ' Clearing the binding first means an empty result or an early error leaves the grid
            ' empty, and printing is then skipped.
            Me.dgvKalkPoDobav.DataSource = Nothing

            ' Value 0 is the " SVI DOBAVLJAČI" row that Load adds through the UNION, so it means
            ' no supplier filter.
            If Me.cboDobavljac.SelectedValue = 0 Then     ' svi dobavljaci
                ' Two halves are joined by UNION ALL. The first takes Storno=0 lines; the second
                ' takes Storno=1 lines and appends ' - STORNO' to the article name, so cancelled
                ' lines stay distinguishable. Both halves require Aktivna=1 and Zakljuceno=1 and
                ' the chosen MT and year. DISTINCT together with GROUP BY on every selected column
                ' collapses identical rows within a half. For example, two lines for the same
                ' article with the same prices on the same date and supplier show once. The final
                ' ORDER BY sorts the combined rows by supplier ID, then date.
                sSQLquery = " SELECT DISTINCT  Artikli.Naziv, KalkulacijeS.FakturnaCijena, KalkulacijeS.UkupniRabat_P, KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.PDV_P, KalkulacijeS.Ambalaza, " _
                 & " KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.Dobavljac, Adresar.NazivTvrtke " _
                 & " FROM Artikli INNER JOIN " _
                 & " KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla INNER JOIN " _
                 & " KalkulacijeG ON KalkulacijeS.ID = KalkulacijeG.ID INNER JOIN " _
                 & " Adresar ON KalkulacijeG.Dobavljac = Adresar.ID " _
                 & " WHERE KalkulacijeG.MT = " & Me.cboMT.SelectedValue _
                 & " And KalkulacijeG.Aktivna = 1 And KalkulacijeG.Godina = " & Me.nudGodina.Value _
                 & " and KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=0" _
                 & " GROUP BY Artikli.Naziv, KalkulacijeS.FakturnaCijena, KalkulacijeS.UkupniRabat_P, KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.PDV_P, KalkulacijeS.Ambalaza, " _
                 & " KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.Dobavljac, Adresar.NazivTvrtke " _
                 & " UNION ALL " _
                 & " SELECT DISTINCT " _
                 & " Artikli.Naziv + ' - STORNO', KalkulacijeS.FakturnaCijena, KalkulacijeS.UkupniRabat_P, KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.PDV_P, KalkulacijeS.Ambalaza, " _
                 & " KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.Dobavljac, Adresar.NazivTvrtke " _
                 & " FROM Artikli INNER JOIN " _
                 & " KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla INNER JOIN " _
                 & " KalkulacijeG ON KalkulacijeS.ID = KalkulacijeG.ID INNER JOIN " _
                 & " Adresar ON KalkulacijeG.Dobavljac = Adresar.ID " _
                 & " WHERE KalkulacijeG.MT = " & Me.cboMT.SelectedValue _
                 & " And KalkulacijeG.Aktivna = 1 And KalkulacijeG.Godina = " & Me.nudGodina.Value _
                 & " and KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=1" _
                 & " GROUP BY Artikli.Naziv, KalkulacijeS.FakturnaCijena, KalkulacijeS.UkupniRabat_P, KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.PDV_P, KalkulacijeS.Ambalaza, " _
                 & " KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.Dobavljac, Adresar.NazivTvrtke " _
                 & " ORDER BY KalkulacijeG.Dobavljac, KalkulacijeG.Datum "


            Else                          ' jedan dobavljać
                ' This is the same query with an added KalkulacijeG.Dobavljac filter. Both
                ' branches and both halves must keep the same eleven columns in the same order,
                ' because the formatting below addresses columns by index 0–10.
                sSQLquery = " SELECT DISTINCT  Artikli.Naziv, KalkulacijeS.FakturnaCijena, KalkulacijeS.UkupniRabat_P, KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.PDV_P, KalkulacijeS.Ambalaza, " _
                 & " KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.Dobavljac, Adresar.NazivTvrtke " _
                 & " FROM Artikli INNER JOIN " _
                 & " KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla INNER JOIN " _
                 & " KalkulacijeG ON KalkulacijeS.ID = KalkulacijeG.ID INNER JOIN " _
                 & " Adresar ON KalkulacijeG.Dobavljac = Adresar.ID " _
                 & " WHERE KalkulacijeG.MT = " & Me.cboMT.SelectedValue _
                 & " And KalkulacijeG.Dobavljac = " & Me.cboDobavljac.SelectedValue _
                 & " And KalkulacijeG.Aktivna = 1 And KalkulacijeG.Godina = " & Me.nudGodina.Value _
                 & " and KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=0" _
                 & " GROUP BY Artikli.Naziv, KalkulacijeS.FakturnaCijena, KalkulacijeS.UkupniRabat_P, KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.PDV_P, KalkulacijeS.Ambalaza, " _
                 & " KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.Dobavljac, Adresar.NazivTvrtke " _
                 & " UNION ALL " _
                 & " SELECT DISTINCT " _
                 & " Artikli.Naziv + ' - STORNO', KalkulacijeS.FakturnaCijena, KalkulacijeS.UkupniRabat_P, KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.PDV_P, KalkulacijeS.Ambalaza, " _
                 & " KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.Dobavljac, Adresar.NazivTvrtke " _
                 & " FROM Artikli INNER JOIN " _
                 & " KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla INNER JOIN " _
                 & " KalkulacijeG ON KalkulacijeS.ID = KalkulacijeG.ID INNER JOIN " _
                 & " Adresar ON KalkulacijeG.Dobavljac = Adresar.ID " _
                 & " WHERE KalkulacijeG.MT = " & Me.cboMT.SelectedValue _
                 & " And KalkulacijeG.Dobavljac = " & Me.cboDobavljac.SelectedValue _
                 & " And KalkulacijeG.Aktivna = 1 And KalkulacijeG.Godina = " & Me.nudGodina.Value _
                 & " and KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=1" _
                 & " GROUP BY Artikli.Naziv, KalkulacijeS.FakturnaCijena, KalkulacijeS.UkupniRabat_P, KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.PDV_P, KalkulacijeS.Ambalaza, " _
                 & " KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.Dobavljac, Adresar.NazivTvrtke " _
                 & " ORDER BY KalkulacijeG.Dobavljac, KalkulacijeG.Datum "

            End If


            ' With zero rows the grid is left unbound and no message is shown.
            Dim dt As DataTable = SelectResult(sSQLquery, Nothing, True)

            If dt.Rows.Count > 0 Then
                dgvKalkPoDobav.DataSource = dt

                ' Headers are set by position. Where texts overlap, they use the same ml_string
                ' id/text pairs as the report labels in btnIspis_Click.
                dgvKalkPoDobav.Columns(0).HeaderText = ml_string(120, "Naziv artikla")
                dgvKalkPoDobav.Columns(1).HeaderText = ml_string(1063, "Fakturna cijena")
                dgvKalkPoDobav.Columns(2).HeaderText = ml_string(5011, "Ukupni rabat %")
                dgvKalkPoDobav.Columns(3).HeaderText = ml_string(117, "NC")
                dgvKalkPoDobav.Columns(4).HeaderText = ml_string(1033, "Marža %")
                dgvKalkPoDobav.Columns(5).HeaderText = ml_string(1477, "PDV Stopa")
                dgvKalkPoDobav.Columns(6).HeaderText = ml_string(90, "Ambalaža")
                dgvKalkPoDobav.Columns(7).HeaderText = ml_string(118, "MPC")
                dgvKalkPoDobav.Columns(8).HeaderText = ml_string(445, "Datum")
                dgvKalkPoDobav.Columns(9).HeaderText = ml_string(5012, "Dobavljač Broj")
                dgvKalkPoDobav.Columns(10).HeaderText = ml_string(30, "Dobavljač")


                ' The article name gets 345 and the supplier name 400. Every other column gets 80.
                dgvKalkPoDobav.Columns(0).Width = 345
                dgvKalkPoDobav.Columns(1).Width = 80
                dgvKalkPoDobav.Columns(2).Width = 80
                dgvKalkPoDobav.Columns(3).Width = 80
                dgvKalkPoDobav.Columns(4).Width = 80
                dgvKalkPoDobav.Columns(5).Width = 80
                dgvKalkPoDobav.Columns(6).Width = 80
                dgvKalkPoDobav.Columns(7).Width = 80
                dgvKalkPoDobav.Columns(8).Width = 80
                dgvKalkPoDobav.Columns(9).Width = 80
                dgvKalkPoDobav.Columns(10).Width = 400

                ' Numeric and date columns are right-aligned. Only the supplier name (column 10)
                ' is left-aligned.
                dgvKalkPoDobav.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvKalkPoDobav.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvKalkPoDobav.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvKalkPoDobav.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvKalkPoDobav.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvKalkPoDobav.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvKalkPoDobav.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvKalkPoDobav.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvKalkPoDobav.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvKalkPoDobav.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                ' The supplier ID stays hidden. It is selected so that ORDER BY can sort on it,
                ' and the table passed to the report still contains it.
                dgvKalkPoDobav.Columns(9).Visible = False

                ' The supplier name only matters when all suppliers are listed. With one supplier,
                ' every row would repeat the same name.
                If Me.cboDobavljac.SelectedValue = 0 Then     ' svi dobavljaci
                    dgvKalkPoDobav.Columns(10).Visible = True
                Else
                    dgvKalkPoDobav.Columns(10).Visible = False
                End If


                ' With more than one row, the grid scrolls so that the last row in sort order is
                ' visible: the latest date of the highest supplier ID.
                If dgvKalkPoDobav.RowCount > 1 Then dgvKalkPoDobav.FirstDisplayedScrollingRowIndex = dgvKalkPoDobav.RowCount - 1

            End If
            ' The busy message is cleared on both the success path and the error path.
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' If the error comes before binding, the grid stays empty. If it comes during
            ' formatting, the table is already bound and can still be printed.
            Poruka(ml_string(5013, "GREŠKA KALKULACIJE !") & vbCrLf & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Selecting all of the text on focus lets typing replace the current value.
    ''' </summary>
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        Me.cboMT.Select(0, Len(Me.cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter is turned into a Tab keystroke, so focus moves to the next control in tab order.
        ' The other two inputs do the same.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub cboDobavljac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus
        ' This repeats the select-all-on-focus behaviour of cboMT.
        Me.cboDobavljac.Select(0, Len(Me.cboDobavljac.Text))
    End Sub

    Private Sub cboDobavljac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDobavljac.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboDobavljac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus
    End Sub

    Private Sub cboDobavljac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.SelectedIndexChanged
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        ' NumericUpDown.Select(start, length) highlights the whole displayed number.
        Me.nudGodina.Select(0, Len(Me.nudGodina.Text))
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' Closing discards the loaded table. Nothing is saved from this form.
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' This exits when nothing was found or the last load failed before binding.
        If Me.dgvKalkPoDobav.DataSource Is Nothing Then Exit Sub
        Dim rep As New rptPregledKalkPoDobav
        ' The report receives the same DataTable the grid shows, including STORNO rows and the
        ' hidden supplier ID. Column visibility in the grid has no effect on it.
        rep.SetDataSource(Me.dgvKalkPoDobav.DataSource)

        ' frmCR is used as a shared form instance. Its viewer is pointed at this report object,
        ' and the parameters below are set on that same object.
        frmCR.CrystalReportViewer1.ReportSource = rep
        ' Parameters prefixed with "m" are translated label texts. Unprefixed ones such as
        ' NazivKorisnika, Tel, Datum and MT carry values.
        rep.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
        rep.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
        rep.SetParameterValue("mDatumKalkulacije", ml_string(6533, "Datum kalkulacije"))

        rep.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
        rep.SetParameterValue("mFakturnaCijena", ml_string(1063, "Fakturna cijena"))
        rep.SetParameterValue("mRabat", ml_string(862, "Rabat %"))
        rep.SetParameterValue("mMarza", ml_string(1033, "Marža %"))
        rep.SetParameterValue("mPDV", ml_string(974, "PDV %"))
        rep.SetParameterValue("mAmbalaza", ml_string(90, "Ambalaža"))
        rep.SetParameterValue("mNC", ml_string(117, "NC"))
        rep.SetParameterValue("mMPC", ml_string(118, "MPC"))

        rep.SetParameterValue("NaslovDokumenta", ml_string(6534, "PREGLED KALKULACIJA PO DOBAVLJAČIMA"))
        ' The issuer details are passed as they are held in mNazivKorisnika and its siblings. Note
        ' that the "MB" parameter receives mOIB.
        rep.SetParameterValue("NazivKorisnika", mNazivKorisnika)

        rep.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rep.SetParameterValue("Tel", mTelefon)
        rep.SetParameterValue("Fax", mFax)
        rep.SetParameterValue("Ziro", mZiro)
        rep.SetParameterValue("MB", mOIB)

        rep.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        rep.SetParameterValue("mFax", ml_string(23, "Fax:"))
        rep.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        rep.SetParameterValue("mMB", ml_string(15, "OIB:"))

        ' The footer combines the application version as major.minor.build, the computer name, the
        ' user name and the print time in dd.MM.yyyy HH:mm:ss format.
        rep.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        ' Datum is the moment of printing, not a calculation date. Calculation dates come from the
        ' table's Datum column.
        rep.SetParameterValue("Datum", Date.Now)
        ' The cost centre is passed as the combo's display text, the name, rather than its MT
        ' code.
        rep.SetParameterValue("MT", Me.cboMT.Text)

        frmCR.WindowState = FormWindowState.Maximized
        ' Show rather than ShowDialog leaves this form usable while the report is open.
        frmCR.Show()
    End Sub

End Class
