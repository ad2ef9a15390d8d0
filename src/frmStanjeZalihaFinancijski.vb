' Shows a stock-and-value summary per article for a chosen MT, department, date range and store
' type ("T" or "U"). The form can also show it for a single article. On Load the MT and department
' combos are filled and the date range defaults to the current month. Shown then picks the store
' type from a registry setting. btnPrikazi_Click sends the filters to the StanjeiNCnaDanNew stored
' procedure, binds the result to dgv, totals the financial columns and marks suspicious rows red.
' btnIspis_Click feeds the same bound table to a Crystal report. Any change to a filter, article
' or mode clears the grid through IsprazniGrid, so old results are not left next to new filters.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Math
Imports DevExpress.XtraEditors

''' <summary>
''' Form state lives in its controls. nudIDArtikla holds the selected article (0 means all
''' articles), cboMT and cboOdjeli hold the filters, and dgv.DataSource holds the last result, which
''' the report reuses.
''' </summary>
Public Class frmStanjeZalihaFinancijski


    ''' <summary>
    ''' Runs the stock query with the current filters, binds the result and computes the totals. The
    ''' busy indicator opens first, and DoEvents lets it paint before the blocking database call.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Call poruka_radim(False, "", "")
        Application.DoEvents()

        Dim myCommand As New SqlCommand("", myConnection)
        Dim SqlParams() As SqlParameter
        Dim InsCommand As SqlCommand
        Dim myCommand1 As SqlCommand
        Dim i As Integer
        Dim mIDOdjela As Long = 0
        Dim dtStanje As DataTable = Nothing

        Dim mIDRobaTR, mNazivRobeTR, mJedMT, NcRobaBezPor, mBarCode, mBarCodeTR As String

        Dim sSQL As String
        Dim mNazivArtikla As String = ""
        Dim iIDRoba As String = ""
        Dim mKorisnik As String = ""
        Dim datumtec As String
        Dim mTipMT As String = ""

        Dim fs As FileStream
        Dim w As StreamWriter

        Dim mTransDirName As String
        Dim mArhivDirName As String

        Dim mQuery As String
        Dim mParRazlika As String
        Dim mVrsta As String = ""
        Dim mEmail As String

        Dim iNeg As String
        Dim sSkladiste As String = ""

        Dim iIDDokOd As String
        Dim iIDDokDo As String

        Dim IDMT As String
        Dim NazivMT As String
        Dim OptDesk As Boolean

        Dim mSifraArt As String
        Dim tekRED As String
        Dim prosulnc As String
        Dim moslniv As Decimal
        Dim tekID As Decimal

        Dim myKomanda As SqlCommand
        Dim mDatum As String
        Dim mDatum2 As String
        Dim alcDT As DataTable
        Try
            Dim mIDOdjel As Long

            ' The "_SVI ODJELI" entry carries ID -1, and any value not above 0 is sent as 0.
            ' Choosing "all departments" therefore reaches the procedure as @odjel = 0.
            If cboOdjeli.SelectedValue > 0 Then
                mIDOdjel = cboOdjeli.SelectedValue
            Else
                mIDOdjel = 0
            End If

            Dim mVrSklOb As String
            ' rbTrgovina selects "T", and anything else (rbUgo) selects "U". The EAN lookup uses
            ' the same split to choose which article Vrsta values are allowed.
            If rbTrgovina.Checked = True Then
                mVrSklOb = "T"
            Else
                mVrSklOb = "U"
            End If

            ' The array holds eight parameters, indexes 0 to 7. Each one must be filled before
            ' SelectFromSP receives the array.
            Dim Params(7) As SqlParameter

            Dim iCommand As New SqlCommand
            Params(0) = New SqlParameter("@MT", SqlDbType.Int)
            Params(0).Value = cboMT.SelectedValue

            Params(1) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
            ' The end date is stretched to 23:59:59 and the start date (index 5) is set to
            ' 00:00:00. This makes both chosen days count in full, whatever time of day the
            ' pickers hold.
            Params(1).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

            Params(2) = New SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
            Params(2).Value = mVrSklOb

            Params(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
            ' A value of 0 means no single article is selected; chkArtikl and the radio buttons
            ' reset it to 0.
            Params(3).Value = nudIDArtikla.Value

            Params(4) = New SqlParameter("@odjel", SqlDbType.BigInt)
            Params(4).Value = mIDOdjel

            Params(5) = New SqlParameter("@dateStart", SqlDbType.DateTime)
            Params(5).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")

            Params(6) = New SqlParameter("@tip", SqlDbType.Int)
            ' mStanjeArtikala and mVrstaNC are not fields of this form. They come from elsewhere
            ' in the program, so their current values at click time choose the procedure's @tip
            ' and @tip_nc behaviour.
            Params(6).Value = mStanjeArtikala

            Params(7) = New SqlParameter("@tip_nc", SqlDbType.Int)
            Params(7).Value = mVrstaNC

            alcDT = Nothing
            alcDT = SelectFromSP("StanjeiNCnaDanNew", Params, Nothing)

            ' Binding fires DataBindingComplete, which already calls PostaviGrid. The explicit
            ' call repeats the layout, so the column widths, formats and hidden columns are in
            ' place before the loop reads the cells by name.
            dgv.DataSource = alcDT
            Call PostaviGrid()

            Dim iznos As Decimal = 0
            ' Both totals are reset before the loop adds to them, so each click shows only this
            ' result's sums.
            nudUlazF.Value = 0
            nudIzlazF.Value = 0
            If dgv.Rows.Count > 0 Then

                For i = 0 To dgv.Rows.Count - 1
                    ' The loop adds up three columns: Iznos into nudUkupno, uk_ulaz_fin into
                    ' nudUlazF and uk_izlaz_fin into nudIzlazF.
                    iznos += dgv.Rows(i).Cells("Iznos").Value
                    nudUlazF.Value += dgv.Rows(i).Cells("uk_ulaz_fin").Value
                    nudIzlazF.Value += dgv.Rows(i).Cells("uk_izlaz_fin").Value

                    ' A row turns red in two cases. One is when the financial outflow exceeds the
                    ' inflow. The other is when inflow minus outflow differs from Iznos by more
                    ' than 5. For example, ulaz 100, izlaz 40 and Iznos 54 give |100 - 40 - 54| =
                    ' 6, which is red. Iznos 57 gives 3, which is not red.
                    If dgv.Rows(i).Cells("uk_izlaz_fin").Value > dgv.Rows(i).Cells("uk_ulaz_fin").Value _
                        Or Math.Abs(dgv.Rows(i).Cells("uk_ulaz_fin").Value - dgv.Rows(i).Cells("uk_izlaz_fin").Value - dgv.Rows(i).Cells("iznos").Value) > 5 Then
                        dgv.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    End If
                Next
            End If
            nudUkupno.Value = iznos
            Call poruka_radim(True, "", "")

        Catch ex As Exception
            Call poruka_radim(True, "", "")
            ' On any failure in the query, binding or totalling, the busy indicator is closed
            ' first so the error box isn't hidden behind it. The grid keeps whatever was bound
            ' before the failure.
            XtraMessageBox.Show(MLString.ml_string(5709, "GREŠKA PRI PRIKAZU TRENUTNE ZALIHE") & vbCrLf & vbCrLf & ex.Message, _
                MLString.ml_string(5710, "IZRAČUN ZALIHE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the filter combos and default dates once, when the form loads. The store-type radio
    ''' buttons are set later, in Shown.
    ''' </summary>
    Private Sub frmStanjeZalihaIzr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim alcDT As DataTable

        ' Only MT rows with Aktivan=1 are offered here, and no "all" entry exists. The extra 0
        ' entry appears only in single-article mode (see chkArtikl_CheckedChanged).
        alcDT = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)

        cboMT.DataSource = alcDT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost centre is read from the Bratenex/OM/DefMT registry setting, falling back
        ' to "0".
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The "_SVI ODJELI" row is selected from Odjeli itself, so it appears only when at least
        ' one department exists. An empty Odjeli table gives an empty list, and the check below
        ' catches that. Ordering by ID puts the -1 row first.
        cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, '_SVI ODJELI' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
        If cboOdjeli.Items.Count > 0 Then
            ' The form starts on all departments; this value is what btnPrikazi_Click maps to 0.
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True
        Else
            XtraMessageBox.Show(MLString.ml_string(5711, "UNESITE ODJELE !"), MLString.ml_string(5712, "PREGLED ZALIHE NA DAN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOdjeli.Enabled = False
        End If

        ' The range defaults to the first day of the current month through now.
        dtpDatumOd.Value = New Date(Year(Date.Now), Month(Date.Now), 1)
        dtpDatumDo.Value = Date.Now

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the table currently bound to dgv. The report shows what the last Prikazi produced, or
    ''' an empty source if a filter change has cleared it since.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            Call poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            ' The report reads the same DataTable the grid displays, so the report rows match the
            ' grid's rows.
            Dim rpt As New rptIzracunZalihaRobniFin

            rpt.SetDataSource(dgv.DataSource)


            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Every caption goes through MLString.ml_string. Each literal after the number is the
            ' text used when that translation number has no entry.
            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6812, "ROBNO FINANCIJSKI PREGLED ZALIHA"))

            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mDatumOd", MLString.ml_string(189, "Datum od:"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mUlazKom", MLString.ml_string(6813, "Ulaz kom"))
            rpt.SetParameterValue("mIzlazKom", MLString.ml_string(6814, "Izlaz kom"))
            rpt.SetParameterValue("mZaliha", MLString.ml_string(379, "Zaliha"))
            rpt.SetParameterValue("mUlazFin", MLString.ml_string(6815, "Ulaz fin"))
            rpt.SetParameterValue("mIzlazFin", MLString.ml_string(6816, "Izlaz fin"))
            rpt.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            rpt.SetParameterValue("mUkupnoOdjel", MLString.ml_string(6811, "Ukupno odjel:"))
            rpt.SetParameterValue("mSveukupno", MLString.ml_string(6538, "Sveukupno:"))
            rpt.SetParameterValue("MT", cboMT.Text)


            ' These company details come from values that are not fields of this form. They fill
            ' the report header.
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
            ' rptInfo combines the application's major, minor and build numbers, the machine name,
            ' the user name and the print time.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))


            rpt.SetParameterValue("MT", cboMT.Text)
            ' DatumOd and Datum receive the raw picker values, without the 00:00:00 and 23:59:59
            ' adjustment the query used.
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("Datum", dtpDatumDo.Value)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            Call poruka_radim(True, "", "")

        Catch ex As Exception
            ' A report failure closes the busy indicator and shows the error message.
            Call poruka_radim(True, "", "")
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub lblNazivArtikla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus


    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged


    End Sub

    Private Sub cboOdjeli_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.GotFocus

    End Sub

    Private Sub cboOdjeli_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.LostFocus

    End Sub

    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Switches between single-article mode and all-articles mode. Checking the box enables EAN
    ''' entry and forces departments to "all", with the department combo disabled. It also rebinds
    ''' MT with an extra entry of value 0. Unchecking restores the active-only MT list and the "SVI
    ''' ARTIKLI" label.
    ''' </summary>
    Private Sub chkArtikl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArtikl.CheckedChanged
        If chkArtikl.Checked = True Then
            txtEAN.Enabled = True
            lblNazivArtikla.Text = ""
            nudIDArtikla.Value = 0
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = False

            txtEAN.Clear()
            Dim dt As DataTable

            ' The second SELECT adds a "_SVA MJESTA TROŠKA" row with MT = 0. This row exists only
            ' while a single article is being looked at.
            dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, '_SVA MJESTA TROŠKA' as NazivMT from MT order by NazivMT", Nothing, True)

            cboMT.DataSource = dt
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            ' Rebinding resets the selection, so the registry default MT is applied again after
            ' each mode switch.
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

            txtEAN.Focus()
        Else
            txtEAN.Enabled = False
            lblNazivArtikla.Text = MLString.ml_string(420, "SVI ARTIKLI")
            cboOdjeli.Enabled = True
            txtEAN.Clear()
            nudIDArtikla.Value = 0

            Dim dt As DataTable

            dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)

            cboMT.DataSource = dt
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        End If
        ' Rebinding the combos already fires SelectedValueChanged. This call also clears the grid
        ' when the selected values happen not to change.
        Call IsprazniGrid()
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' The whole text is selected on focus, so a scan or typed code replaces the old EAN
        ' instead of being appended to it.
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    ''' <summary>
    ''' On Enter, a typed EAN is resolved directly to an article. An empty box opens the frmFindPLU
    ''' search instead. Both paths allow only articles of the current store type: Vrsta 9 or 96 for
    ''' "T", and 2 or 3 for "U".
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim dtEAN As DataTable
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    If rbTrgovina.Checked = True Then
                        ' Quotes in the typed text are doubled, so an EAN containing ' stays
                        ' inside the SQL string literal.
                        dtEAN = SelectResult("Select * from EAN INNER JOIN Artikli on EAN.IDArtikla=Artikli.ID where EAN.EAN='" & txtEAN.Text.Replace("'", "''") & "' and ( Artikli.Vrsta = 9 or Artikli.Vrsta = 96 )", Nothing, True)
                    Else
                        dtEAN = SelectResult("Select * from EAN INNER JOIN Artikli on EAN.IDArtikla=Artikli.ID where EAN.EAN='" & txtEAN.Text.Replace("'", "''") & "' and (Artikli.Vrsta=2 or Artikli.Vrsta=3)", Nothing, True)
                    End If

                    If dtEAN.Rows.Count = 0 Then
                        dtEAN = Nothing
                        Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If

                    ' If several rows match the EAN, the first row's IDArtikla is used.
                    nudIDArtikla.Value = dtEAN.Rows(0)("IDArtikla")
                    Call PostaviArtikl(nudIDArtikla.Value)

                Catch ex As Exception
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else

                If rbTrgovina.Checked = True Then
                    frmFindPLU.nud0.Value = 9
                    frmFindPLU.nud1.Value = 96
                    frmFindPLU.nud2.Value = 999
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999

                    ' FindPLU receives the two allowed Vrsta values, with 999 in the other slots.
                    ' It returns 0 when nothing is chosen, and that case is handled just below.
                    nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                Else

                    frmFindPLU.nud0.Value = 2
                    frmFindPLU.nud1.Value = 3
                    frmFindPLU.nud2.Value = 999
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999
                    nudIDArtikla.Value = frmFindPLU.FindPLU(2, 3, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                End If

                If nudIDArtikla.Value = 0 Then Exit Sub
                Call PostaviArtikl(nudIDArtikla.Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the article held in nudIDArtikla: it clears the grid, shows the name and fills txtEAN.
    ''' The lookup reads nudIDArtikla.Value, not the ID argument.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim dtR As DataTable
        Dim dtEAN As DataTable
        Dim i As Integer

        Try
            Call IsprazniGrid()
            dtR = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' If no Artikli row has that ID, Rows(0) throws. The catch then shows the error and
            ' skips the Tab below.
            lblNazivArtikla.Text = dtR.Rows(0)("Naziv")

            Dim flagEAN As Boolean = False
            dtEAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dtEAN.Rows.Count > 0 Then

                For i = 0 To dtEAN.Rows.Count - 1
                    ' The first EAN flagged GlavniEAN wins. If none is flagged, the first EAN row
                    ' is used, and an article with no EAN leaves txtEAN as it was.
                    If dtEAN.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = dtEAN.Rows(i)("EAN")
                        flagEAN = True
                        Exit For
                    Else
                        flagEAN = False
                    End If
                Next

                If flagEAN = False Then txtEAN.Text = dtEAN.Rows(0)("EAN")

            End If

            dtEAN = Nothing
            dtR = Nothing

        Catch ex As Exception
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
            Exit Sub
        End Try


        ' The Tab keystroke moves focus off txtEAN to the next control. It is reached only when
        ' the lookup succeeded.
        SendKeys.Send(vbTab)
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Changing the store type changes which Vrsta values are valid, so any selected article is
    ''' dropped. nudIDArtikla returns to 0 (all articles) and the label is reset to match chkArtikl.
    ''' </summary>
    Private Sub rbTrgovina_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTrgovina.CheckedChanged
        txtEAN.Enabled = chkArtikl.Checked
        txtEAN.Clear()
        If chkArtikl.Checked = True Then
            lblNazivArtikla.Text = ""
        Else
            lblNazivArtikla.Text = MLString.ml_string(420, "SVI ARTIKLI")
        End If
        nudIDArtikla.Value = 0
    End Sub

    ''' <summary>
    ''' Lays out dgv by column name. It needs every named column, shown or hidden, to be present in
    ''' the procedure's result. Quantities get three decimals (N3), money columns get two (N2), and
    ''' the hidden columns stay bound for the report.
    ''' </summary>
    Private Sub PostaviGrid()
        dgv.Columns("NazivArtikla").Width = 368
        dgv.Columns("UkUlaz").Width = 100
        dgv.Columns("UkIzlaz").Width = 100
        dgv.Columns("Saldo").Width = 100
        dgv.Columns("uk_ulaz_fin").Width = 100
        dgv.Columns("uk_izlaz_fin").Width = 100
        dgv.Columns("Iznos").Width = 100

        dgv.Columns("NazivArtikla").DisplayIndex = 0
        dgv.Columns("UkUlaz").DisplayIndex = 1
        dgv.Columns("UkIzlaz").DisplayIndex = 2
        dgv.Columns("Saldo").DisplayIndex = 3
        dgv.Columns("uk_ulaz_fin").DisplayIndex = 4
        dgv.Columns("uk_izlaz_fin").DisplayIndex = 5
        dgv.Columns("Iznos").DisplayIndex = 6

        dgv.Columns("NazivArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns("UkUlaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("UkIzlaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("Saldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("uk_ulaz_fin").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("uk_izlaz_fin").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("Iznos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgv.Columns("UkUlaz").DefaultCellStyle.Format = "N3"
        dgv.Columns("UkIzlaz").DefaultCellStyle.Format = "N3"
        dgv.Columns("Saldo").DefaultCellStyle.Format = "N3"
        dgv.Columns("uk_ulaz_fin").DefaultCellStyle.Format = "N2"
        dgv.Columns("uk_izlaz_fin").DefaultCellStyle.Format = "N2"
        dgv.Columns("Iznos").DefaultCellStyle.Format = "N2"

        ' NullValue only changes what an empty cell shows. The underlying DataTable value is left
        ' unchanged.
        dgv.Columns("UkUlaz").DefaultCellStyle.NullValue = 0
        dgv.Columns("UkIzlaz").DefaultCellStyle.NullValue = 0
        dgv.Columns("Saldo").DefaultCellStyle.NullValue = 0
        dgv.Columns("uk_ulaz_fin").DefaultCellStyle.NullValue = 0
        dgv.Columns("uk_izlaz_fin").DefaultCellStyle.NullValue = 0
        dgv.Columns("Iznos").DefaultCellStyle.NullValue = 0

        dgv.Columns("NazivArtikla").HeaderText = "Naziv artikla"
        dgv.Columns("UkUlaz").HeaderText = "Ulaz kom"
        dgv.Columns("UkIzlaz").HeaderText = "Izlaz kom"
        dgv.Columns("Saldo").HeaderText = "Zaliha"
        dgv.Columns("uk_ulaz_fin").HeaderText = "Ulaz fin"
        dgv.Columns("uk_izlaz_fin").HeaderText = "Izlaz fin"
        dgv.Columns("Iznos").HeaderText = "Iznos"


        dgv.Columns("IDArtikla").Visible = False
        dgv.Columns("NC").Visible = False
        dgv.Columns("id_inv_u").Visible = False
        dgv.Columns("datum_inv_u").Visible = False
        dgv.Columns("id_inv_T").Visible = False
        dgv.Columns("datum_inv_T").Visible = False
        dgv.Columns("Vrsta").Visible = False
        dgv.Columns("MPC").Visible = False
        dgv.Columns("Odjel").Visible = False
        dgv.Columns("OdjelNaziv").Visible = False
        dgv.Columns("ean").Visible = False
        dgv.Columns("porez").Visible = False
        dgv.Columns("ambalaza").Visible = False
        dgv.Columns("pdv_p").Visible = False
        dgv.Columns("sifra").Visible = False
        dgv.Columns("prosulnc").Visible = False
        dgv.ClearSelection()
    End Sub


    ''' <summary>
    ''' Does the same reset as rbTrgovina_CheckedChanged and also clears the grid.
    ''' </summary>
    Private Sub rbUgo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUgo.CheckedChanged
        txtEAN.Enabled = chkArtikl.Checked
        txtEAN.Clear()
        If chkArtikl.Checked = True Then
            lblNazivArtikla.Text = ""
        Else
            lblNazivArtikla.Text = MLString.ml_string(420, "SVI ARTIKLI")
        End If
        nudIDArtikla.Value = 0
        Call IsprazniGrid()

    End Sub

    ''' <summary>
    ''' Drops the bound result and the grand total. Any later print then uses an empty source until
    ''' Prikazi runs again.
    ''' </summary>
    Private Sub IsprazniGrid()
        dgv.DataSource = Nothing
        nudUkupno.Value = 0
    End Sub

    ''' <summary>
    ''' Runs after each binding, so the layout is reapplied whenever the data source changes.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        Call PostaviGrid()
    End Sub

    Private Sub frmStanjeZalihaIzr_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' DefApp values "0" and "2" start the form in "T" mode. Any other value starts it in "U"
        ' mode. Setting a radio button fires its CheckedChanged handler, which resets the article
        ' fields.
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
            rbTrgovina.Checked = True
        Else
            rbUgo.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Any change to a filter value clears the grid, so totals computed for earlier filters are not
    ''' shown beside the new ones.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Call IsprazniGrid()
    End Sub

    Private Sub cboOdjeli_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedValueChanged
        Call IsprazniGrid()
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged
        Call IsprazniGrid()
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged
        Call IsprazniGrid()
    End Sub

    ''' <summary>
    ''' After the designer setup, the constructor applies the colour returned by postavi_boje and
    ''' installs MsgBoxLocalizer as the active DevExpress editors localizer.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        BackColor = postavi_boje(Me)

        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
