' Shows a traceable list of incoming goods for a date range and optional filters, and prints it as
' a Crystal report. btnPrikazi_Click builds one query that joins rows from PrimkeS/PrimkeG,
' labelled 'PRIMKA', with rows from MedjusklS/MedjusklG flagged Ulaz=1, labelled 'MEĐUSKL.ULAZ'.
' It binds the result to DataGridView1. btnIspis_Click passes that bound table to
' rptSlijedivostZaprimanja in frmCR, so showing must come before printing. The partner and article
' ID boxes share one pattern: Enter on zero opens a lookup, and focus loss or a value change
' refreshes a name label in which zero means "all".
Imports DevExpress.XtraEditors

Public Class frmSlijedivostZaprimanjaRobe

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub nudIDPartner_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudIDPartner.GotFocus
        ' Selects the text so that typing replaces the whole current ID instead of inserting into
        ' it.
        nudIDPartner.Select(0, 18)
    End Sub

    Private Sub nudIDPartner_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles nudIDPartner.KeyDown
        If e.KeyCode = Keys.Enter Then ' Call Find if the key is the ENTER key.

            ' The lookup opens only when the box is zero, so a typed ID is kept, and it receives
            ' the currently selected cboMT value.
            If nudIDPartner.Value = 0 Then
                nudIDPartner.Value = frmFindKupac.FindPartner(cboMT.SelectedValue, True, False, True, True)
            End If

            ' A zero result means the lookup returned no partner, so focus stays here for another
            ' try.
            If nudIDPartner.Value <> 0 Then
                ' The simulated Tab moves focus to the next control, which raises LostFocus and
                ' refreshes lblPartner.
                SendKeys.Send(vbTab) 'pritisni TAB da predje na sliajedece polje
            Else
                nudIDPartner.Focus()
            End If

        End If

    End Sub
    ''' <summary>
    ''' A positive ID is resolved to NazivTvrtke from Adresar and an unknown ID blanks the label.
    ''' Zero or less shows "SVI PARTNERI", matching btnPrikazi, which filters by partner only when
    ''' the value is above zero.
    ''' </summary>
    Private Sub nudIDPartner_LostFocus(sender As Object, e As System.EventArgs) Handles nudIDPartner.LostFocus
        If (nudIDPartner.Value > 0) Then
            Dim tbl As DataTable
            tbl = modSmartOffice.SelectResult("Select NazivTvrtke from Adresar where ID=" & nudIDPartner.Value, Nothing, True)
            ' For an ID not found, the label is cleared.
            If tbl.Rows.Count = 0 Then
                lblPartner.Text = ""
                Exit Sub
            Else
                lblPartner.Text = tbl.Rows(0)!NazivTvrtke
            End If
        Else
            lblPartner.Text = "SVI PARTNERI"
        End If
    End Sub
    ''' <summary>
    ''' Does the same lookup as LostFocus, but when the ID is not found it returns without touching
    ''' lblPartner, so the earlier text stays until LostFocus runs.
    ''' </summary>
    Private Sub nudIDPartner_ValueChanged(sender As Object, e As System.EventArgs) Handles nudIDPartner.ValueChanged
        If (nudIDPartner.Value > 0) Then
            Dim tbl As DataTable
            tbl = SelectResult("Select NazivTvrtke from Adresar where ID=" & nudIDPartner.Value, Nothing, True)
            If tbl.Rows.Count = 0 Then
                Exit Sub
            Else
                lblPartner.Text = tbl.Rows(0)!NazivTvrtke
            End If
        Else
            lblPartner.Text = "SVI PARTNERI"
        End If
    End Sub
    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
    Private Sub frmSlijedivostZaprimanjaRobe_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' The UNION adds a row with MT 0, 'SVA MJESTA TROŠKA', to the active rows, and 0 is the
        ' value btnPrikazi treats as no filter because it filters only above zero. ORDER BY
        ' NazivMT sorts that row alphabetically among the others.
        cboMT.DataSource = modSmartOffice.SelectResult("Select 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT UNION select MT,NazivMT from MT where Aktivan = 1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The saved setting is read with GetSetting, defaulting to "0". Val turns non-numeric text
        ' into 0, so a missing or unreadable setting selects the "all" row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' Builds a fixed list of four storage options with IDs 0 to 3 from constant selects. UNION
        ' removes duplicates, so each option appears once however many rows Config has, as long as
        ' it has at least one.
        cboSkladistenje.DataSource = modSmartOffice.SelectResult("Select 0 as ID, 'SUHO SKLADIŠTENJE' as Naziv from Config UNION Select 1 as ID, 'MINIMALNO -18 °C' as Naziv from Config UNION Select 2 as ID, 'DO +4 °C' as Naziv from Config UNION Select 3 as ID, 'DO +8 °C' as Naziv from Config ", Nothing, True)
        cboSkladistenje.DisplayMember = "Naziv"
        cboSkladistenje.ValueMember = "ID"
        cboSkladistenje.SelectedIndex = 0

        ' The default period runs from 1 January of the current year to now. For example, opened
        ' in March, it covers January through the present moment.
        dtpOd.Value = DateSerial(DateTime.Now().Year, 1, 1)
        dtpDo.Value = Now()

    End Sub

    ''' <summary>
    ''' Same text selection as the partner box, so typing replaces the whole article ID.
    ''' </summary>
    Private Sub nudIDArtikla_GotFocus(sender As Object, e As System.EventArgs) Handles nudIDArtikla.GotFocus
        nudIDArtikla.Select(0, 18)
    End Sub

    ''' <summary>
    ''' Same Enter handling as the partner box, but the lookup is FindPLU, and a nonzero result
    ''' moves on with Tab.
    ''' </summary>
    Private Sub nudIDArtikla_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles nudIDArtikla.KeyDown
        If e.KeyCode = Keys.Enter Then ' Call Find if the key is the ENTER key.

            If nudIDArtikla.Value = 0 Then
                nudIDArtikla.Value = frmFindPLU.FindPLU(2, 3, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
            End If

            If nudIDArtikla.Value <> 0 Then
                SendKeys.Send(vbTab) 'pritisni TAB da predje na sliajedece polje
            Else
                nudIDArtikla.Focus()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Resolves a positive article ID to Artikli.Naziv, blanks the label for an unknown ID, and
    ''' shows "SVI ARTIKLI" for zero or less.
    ''' </summary>
    Private Sub nudIDArtikla_LostFocus(sender As Object, e As System.EventArgs) Handles nudIDArtikla.LostFocus
        If (nudIDArtikla.Value > 0) Then
            Dim tbl As DataTable
            tbl = modSmartOffice.SelectResult("Select Naziv from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            If tbl.Rows.Count = 0 Then
                lblArtikl.Text = ""
                Exit Sub
            Else
                lblArtikl.Text = tbl.Rows(0)!Naziv
            End If
        Else
            lblArtikl.Text = "SVI ARTIKLI"
        End If
    End Sub
    ''' <summary>
    ''' Like LostFocus, except that an unknown ID leaves lblArtikl unchanged.
    ''' </summary>
    Private Sub nudIDArtikla_ValueChanged(sender As Object, e As System.EventArgs) Handles nudIDArtikla.ValueChanged
        If (nudIDArtikla.Value > 0) Then
            Dim tbl As DataTable
            tbl = modSmartOffice.SelectResult("Select Naziv from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            If tbl.Rows.Count = 0 Then
                Exit Sub
            Else
                lblArtikl.Text = tbl.Rows(0)!Naziv
            End If
        Else
            lblArtikl.Text = "SVI ARTIKLI"
        End If
    End Sub
    Private Sub btnPrikazi_Click(sender As System.Object, e As System.EventArgs) Handles btnPrikazi.Click
        Dim temp As String = ""
        Dim tbl As DataTable
        ' The end date is formatted with 23:59:59 so the whole last day is included. A To date of
        ' the 15th becomes the 15th at 23:59:59, while the start stays at midnight of its day.
        Dim sWhereUlazi As String = " Where Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
        ' The second filter starts with Ulaz=1, so only MedjusklG rows with that flag enter the
        ' intermediate-transfer half of the query.
        Dim sWhereUlazi2 As String = " Where Ulaz=1 and Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
        tbl = Nothing
        Try

            ' Each screen filter maps onto different columns in the two halves: the cboMT value
            ' hits PrimkeG.MT here but MedjusklG.Dopremno below, and the partner ID hits PartnerID
            ' here but Otpremno below.
            If cboMT.SelectedValue > 0 Then         ''''''''''''''''MT primke
                sWhereUlazi = sWhereUlazi & " and PrimkeG.MT = " & cboMT.SelectedValue
            End If

            If nudIDPartner.Value > 0 Then           ''''''''''''''Dobavljač primke
                sWhereUlazi = sWhereUlazi & " and PrimkeG.PartnerID=" & nudIDPartner.Value
            End If

            If nudIDArtikla.Value > 0 Then           ''''''''''''''Artikl primke
                sWhereUlazi = sWhereUlazi & " and PrimkeS.IDArtikla=" & nudIDArtikla.Value
            End If

            ' Every option loaded in Load has an ID from 0 to 3 and none is -1, so this condition
            ' holds for whichever option is selected and a storage type is always applied.
            If cboSkladistenje.SelectedValue <> -1 Then 'ako nisu svi artikli
                sWhereUlazi = sWhereUlazi & " and Artikli.Skladistenje=" & cboSkladistenje.SelectedValue
            End If

            If cboMT.SelectedValue > 0 Then         '''''''''''''''''''' Mjesto troška medjuskladišnice u MT zaprimanja robe
                sWhereUlazi2 = sWhereUlazi2 & " and MedjusklG.Dopremno = " & cboMT.SelectedValue
            End If

            If nudIDPartner.Value > 0 Then           ''''''''''''''''''Dobavljač medjuskladišnice u Dobavljač zaprimanja robe
                sWhereUlazi2 = sWhereUlazi2 & " and MedjusklG.Otpremno=" & nudIDPartner.Value
            End If

            If nudIDArtikla.Value > 0 Then           ''''''''''''''''' Artikl Medjuskladišnice
                sWhereUlazi2 = sWhereUlazi2 & " and MedjusklS.IDArtikla=" & nudIDArtikla.Value
            End If

            If cboSkladistenje.SelectedValue <> -1 Then 'ako nisu svi artikli
                sWhereUlazi2 = sWhereUlazi2 & " and Artikli.Skladistenje=" & cboSkladistenje.SelectedValue
            End If

            ' Both halves return the same ten columns in the same order, which UNION ALL requires,
            ' and duplicates are kept. In the second half, X is re-joined to MT on Otpremno, so
            ' PartnerNaziv becomes that MT row's NazivMT instead of the Adresar name computed
            ' inside X. The combined rows are ordered by datum.
            temp = "select PrimkeG.MT,NazivMT, Datum, 'PRIMKA' as NazivDok, BrojPRimke as BrojDok,Partnerid, nazivtvrtke as PartnerNaziv, " & _
            "idartikla,naziv as NazivArtikla,kolicina" & _
             " from PrimkeS inner join PrimkeG On PrimkeS.IDGlave=PrimkeG.ID left join Artikli on PrimkeS.IDArtikla=Artikli.ID" & _
            " left join Adresar on PrimkeG.PartnerID=Adresar.ID left join MT on PrimkeG.MT=MT.MT " & sWhereUlazi & _
            " UNION ALL " & _
            "select x.Dopremno, x.NazivMT, x.Datum, 'MEĐUSKL.ULAZ' as NazivDok, x.BrojDok as BrojDok,x.Otpremno, MT.NazivMT as PartnerNaziv, " & _
            "x.idartikla,x.NazivArtikla, x.kolicina from " & _
            "(select MedjusklG.Dopremno, NazivMT, Datum, 'MEĐUSKL.ULAZ' as NazivDok, RBMedjuskl as BrojDok,Otpremno, nazivtvrtke as PartnerNaziv, " & _
        "idartikla,naziv as NazivArtikla, Kolicina" & _
         " from MedjusklS inner join MedjusklG On MedjusklS.IDGlave=MedjusklG.ID left join Artikli on MedjusklS.IDArtikla=Artikli.ID" & _
        " left join Adresar on MedjusklG.Otpremno=Adresar.ID left join MT on MedjusklG.Dopremno=MT.MT " & sWhereUlazi2 & _
             " ) X left join MT on x.Otpremno = MT.MT " & " order by datum"

            tbl = modSmartOffice.SelectResult(temp, Nothing, True)
            DataGridView1.DataSource = tbl
        Catch ex As Exception
            ' On failure the grid keeps its previous DataSource, because tbl is assigned to it
            ' only after a successful query.
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    Private Sub btnIspis_Click(sender As System.Object, e As System.EventArgs) Handles btnIspis.Click
        Try
            ' poruka_radim(False) is followed by DoEvents so pending UI messages are processed
            ' before the report is built. Errors here are ignored so printing still goes ahead,
            ' and the matching poruka_radim(True) runs on both the success and failure paths
            ' below.
            modSmartOffice.poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception

        End Try
        Try
            Dim rpt As New rptSlijedivostZaprimanja
            ' The report uses whatever table the last btnPrikazi_Click bound to the grid, so
            ' without a prior Prikazi it has no data from this form.
            rpt.SetDataSource(DataGridView1.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Captions go through ml_string with a numeric key and the Croatian fallback text, so
            ' the report follows the active language.
            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6800, "SLIJEDIVOST ZAPRIMANJA ROBE"))
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
            rpt.SetParameterValue("mArtikl", MLString.ml_string(170, "Artikl:"))
            rpt.SetParameterValue("mVrstaSkladistenja", MLString.ml_string(2711, "Vrsta skladištenja:"))
            rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
            rpt.SetParameterValue("mNazivDok", MLString.ml_string(1137, "Naziv dokumenta"))
            rpt.SetParameterValue("mBrDok", MLString.ml_string(1138, "Broj dokumenta"))
            rpt.SetParameterValue("mNazivDobavljaca", MLString.ml_string(6801, "Naziv dobavljača"))
            rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))

            ' Company header values come from module-level fields in modSmartOffice.
            rpt.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
            rpt.SetParameterValue("Tel", modSmartOffice.mTelefon)
            rpt.SetParameterValue("Fax", modSmartOffice.mFax)
            rpt.SetParameterValue("Ziro", modSmartOffice.mZiro)
            rpt.SetParameterValue("MB", modSmartOffice.mOIB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

            ' The footer combines the version as major.minor.build with the computer name, the
            ' user name and a timestamp formatted as dd.MM.yyyy HH:mm:ss.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & _
                My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' Filter captions are the controls' displayed texts at print time, not the values that
            ' went into the SQL.
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Dobavljac", lblPartner.Text)
            rpt.SetParameterValue("DatumOd", dtpOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDo.Value)
            rpt.SetParameterValue("NazivArtikla", lblArtikl.Text)
            rpt.SetParameterValue("Skladistenje", cboSkladistenje.Text)


            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            modSmartOffice.poruka_radim(True, "", "")
        Catch exFind As Exception
            modSmartOffice.poruka_radim(True, "", "")
            XtraMessageBox.Show(exFind.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because postavi_boje receives the form with its controls
    ''' already created.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so assigning MsgBoxLocalizer here
        ' affects DevExpress editors beyond this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub


    End Class
