''' <summary>
''' Summarises sales per identifier for one identifier group, an MT and a date range, shows the
''' result in the dgvPregled grid, and passes the grid's contents to a Crystal Report for printing.
''' On load, the MT combo is filled with an extra entry of value 0 and the group combo is filled,
''' and the dates default to 1 January of the current year through today. btnPrikazi_Click chooses
''' one of six SQL texts from the rbSreprezentacijom option, whether MT 0 is selected and
''' chkRazdvoji, then adds one grid row per result row and saves the MT text and both dates into the
''' mPrikaz fields. btnIspis_Click copies the grid into a DataTable and takes the report's MT and
''' period from those saved fields, so they describe the last display rather than the current
''' controls. cboMT_SelectedIndexChanged shows chkRazdvoji only while value 0 is selected.
''' </summary>
Public Class frmPregledPoIdentifikatorima

    ''' <summary>
    ''' MT combo text saved by the last display and sent as the report's MT parameter; it stays
    ''' empty if printing happens before any display.
    ''' </summary>
    Private mPrikazMT As String = ""
    ''' <summary>
    ''' Start and end dates saved by the last display for the report's period parameters; until then
    ''' they hold the default Date value.
    ''' </summary>
    Private mPrikazOd As Date
    Private mPrikazDo As Date

    ''' <summary>
    ''' Setting Localizer.Active assigns a shared DevExpress property, so the MsgBoxLocalizer
    ''' affects every DevExpress editor in the process, not just this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledPoIdentifikatorima_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The UNION adds a row with MT 0 and a fixed name; because UNION drops duplicates, it
        ' appears once even though its SELECT yields one copy per MT row, and it is missing if MT
        ' has no rows at all.
        Me.cboMT.DataSource = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' Reads the default MT from the registry key Bratenex/OM/DefMT, with "0" as the fallback;
        ' Val turns text that is not numeric into 0.
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        Me.cboIdentifikator.DataSource = modSmartOffice.SelectResult("Select IDGrupe, NazivGrupe from IdentifikatoriGrupe order by NazivGrupe", Nothing, True)
        Me.cboIdentifikator.DisplayMember = "NazivGrupe"
        Me.cboIdentifikator.ValueMember = "IDGrupe"

        ' The default range runs from 1 January of the current year to the current moment;
        ' btnPrikazi_Click widens the end to 23:59:59 of that day.
        Me.dtpDatumOd.Value = DateSerial(Date.Now.Year, 1, 1)
        Me.dtpDatumDo.Value = Date.Now

    End Sub

    ''' <summary>
    ''' Each run clears the grid and refills it from a fresh query, so the rows always match a
    ''' single query and never a mix of earlier ones.
    ''' </summary>
    Private Sub btnPrikazi_Click(sender As Object, e As EventArgs) Handles btnPrikazi.Click
        'prikazi podatke promet po artiklima
        Dim SqlTxt As String = ""
        Dim tMT As Integer
        Dim rDT As System.Data.DataTable = Nothing
        Dim mRed(8) As Object

        Dim rMT As System.Data.DataTable = Nothing
        Me.dgvPregled.Rows.Clear()

        ' The six queries share one shape: an inner aggregate X grouped by the column "Iden"
        ' followed by the selected IDGrupe (for example IDGrupe 3 gives Iden3), right-joined to
        ' Identifikatori on IdentID and filtered to that group. They differ only in how MT is
        ' grouped or filtered and in whether the payment filter is joined.
        If Me.rbSreprezentacijom.Checked Then
            'ukljucena reprezetancija
            If Me.cboMT.SelectedValue = 0 And Me.chkRazdvoji.Checked Then
                ' Every row with MT 0 and chkRazdvoji checked keeps MT in the GROUP BY and sorts
                ' by MT first, so each MT's rows are contiguous. Uk applies both discounts to each
                ' line: 2 × 10.00 with a 10% line discount and a 5% header discount gives
                ' 2*10*0.9*0.95 = 17.10. Rows from X with no matching identifier have a NULL
                ' IDGrupe, so the outer WHERE removes them.
                SqlTxt = "select Identifikatori.NazivIdent,x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " as IdentID,x.MT, x.IDArtikla, X.NazivArtikla, X.Kol, X.Uk from Identifikatori right join (select " _
                      & "Iden" & Me.cboIdentifikator.SelectedValue.ToString & ", MT, Mprstavke.IDArtikla , " _
                      & " MprStavke.NazivArtikla, " _
                      & " sum(Kolicina) as Kol, sum(MprStavke.Kolicina*MPRStavke.MPC*(1-MPRStavke.Popust/100)*(1-MPRGlava.Popust/100)) as Uk " _
                      & "from mprglava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " _
                      & "inner join Artikli on MPRStavke.IDArtikla=Artikli.ID " _
                      & " where Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' group by MT,iden" & Me.cboIdentifikator.SelectedValue.ToString & ",IDArtikla,NazivArtikla ) X on Identifikatori.IdentID=x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " where Identifikatori.IDGrupe = " & Me.cboIdentifikator.SelectedValue.ToString & " order by MT,NazivIdent,NazivArtikla "
            ElseIf Me.cboMT.SelectedValue = 0 And Not Me.chkRazdvoji.Checked Then
                ' With MT 0 and chkRazdvoji unchecked, MT is the literal 0 and is left out of the
                ' GROUP BY, so sales from all MTs merge into one row per identifier and article.
                SqlTxt = "select Identifikatori.NazivIdent,x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " as IdentID,x.MT, x.IDArtikla, X.NazivArtikla, X.Kol, X.Uk from Identifikatori " _
                & "right join (select " _
                    & "Iden" & Me.cboIdentifikator.SelectedValue.ToString & ", 0 as MT, Mprstavke.IDArtikla , " _
                    & " MprStavke.NazivArtikla, " _
                    & " sum(Kolicina) as Kol, sum(MprStavke.Kolicina*MPRStavke.MPC*(1-MPRStavke.Popust/100)*(1-MPRGlava.Popust/100)) as Uk " _
                    & "from mprglava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " _
                    & "inner join Artikli on MPRStavke.IDArtikla=Artikli.ID " _
                    & " where Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' group by iden" & Me.cboIdentifikator.SelectedValue.ToString & ",IDArtikla,NazivArtikla ) X on Identifikatori.IdentID=x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " where Identifikatori.IDGrupe = " & Me.cboIdentifikator.SelectedValue.ToString & " order by NazivIdent,NazivArtikla,MT "
            Else
                ' For a specific MT, the aggregate is still grouped per MT, and the outer WHERE
                ' keeps only the rows whose x.MT equals the combo's value.
                SqlTxt = "select Identifikatori.NazivIdent,x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " as IdentID,x.MT, x.IDArtikla, X.NazivArtikla, X.Kol, X.Uk from Identifikatori " _
                      & "right join (select " _
                      & "Iden" & Me.cboIdentifikator.SelectedValue.ToString & ", MT, Mprstavke.IDArtikla , " _
                      & " MprStavke.NazivArtikla, " _
                      & " sum(Kolicina) as Kol, sum(MprStavke.Kolicina*MPRStavke.MPC*(1-MPRStavke.Popust/100)*(1-MPRGlava.Popust/100)) as Uk " _
                      & "from mprglava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " _
                     & "inner join Artikli on MPRStavke.IDArtikla=Artikli.ID " _
                    & " where Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' group by MT,iden" & Me.cboIdentifikator.SelectedValue.ToString & ",IDArtikla,NazivArtikla ) X on Identifikatori.IdentID=x.Iden" & Me.cboIdentifikator.SelectedValue.ToString _
                    & " where Identifikatori.IDGrupe = " & Me.cboIdentifikator.SelectedValue.ToString & "  and x.MT=" & Me.cboMT.SelectedValue.ToString & " order by NazivIdent,NazivArtikla,MT "

            End If
        Else
            'ISKLJUCNA REPREZETANCIJA
            If Me.cboMT.SelectedValue = 0 And Me.chkRazdvoji.Checked Then
                ' Representation is left out by keeping only receipts that have a payment whose
                ' type's Vrsta is not 2. The other two branches of this block use the
                ' same join and filter.
                SqlTxt = "select Identifikatori.NazivIdent,x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " as IdentID,x.MT, x.IDArtikla, X.NazivArtikla, X.Kol, X.Uk from Identifikatori " _
                     & "right join (select " _
                     & "Iden" & Me.cboIdentifikator.SelectedValue.ToString & ", MT, Mprstavke.IDArtikla , " _
                     & " MprStavke.NazivArtikla, " _
                     & " sum(Kolicina) as Kol, sum(MprStavke.Kolicina*MPRStavke.MPC*(1-MPRStavke.Popust/100)*(1-MPRGlava.Popust/100)) as Uk " _
                     & "from mprglava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " _
                     & "inner join (select distinct MPRPlacanja.ID from MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2) P on P.ID=MPRGlava.ID " _
                     & "inner join Artikli on MPRStavke.IDArtikla=Artikli.ID " _
                     & " where MprGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                     & " group by MT,iden" & Me.cboIdentifikator.SelectedValue.ToString & ",IDArtikla,NazivArtikla ) X on Identifikatori.IdentID=x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " where Identifikatori.IDGrupe = " & Me.cboIdentifikator.SelectedValue.ToString & " order by MT,NazivIdent,NazivArtikla "
            ElseIf Me.cboMT.SelectedValue = 0 And Not Me.chkRazdvoji.Checked Then
                ' The DISTINCT in the payment subquery joins each receipt only once, even when it
                ' has several matching payments, so its lines are not counted more than once in
                ' Kol and Uk.
                SqlTxt = "select Identifikatori.NazivIdent,x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " as IdentID,x.MT, x.IDArtikla, X.NazivArtikla, X.Kol, X.Uk from Identifikatori " _
                     & "right join (select " _
                     & "Iden" & Me.cboIdentifikator.SelectedValue.ToString & ", 0 as MT, Mprstavke.IDArtikla , " _
                     & " MprStavke.NazivArtikla, " _
                     & " sum(Kolicina) as Kol, sum(MprStavke.Kolicina*MPRStavke.MPC*(1-MPRStavke.Popust/100)*(1-MPRGlava.Popust/100)) as Uk " _
                     & "from mprglava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " _
                     & "inner join (select distinct MPRPlacanja.ID from MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2) P on P.ID=MPRGlava.ID " _
                     & "inner join Artikli on MPRStavke.IDArtikla=Artikli.ID " _
                     & " where MprGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                     & " group by iden" & Me.cboIdentifikator.SelectedValue.ToString & ",IDArtikla,NazivArtikla ) X on Identifikatori.IdentID=x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " where Identifikatori.IDGrupe = " & Me.cboIdentifikator.SelectedValue.ToString & " order by NazivIdent,NazivArtikla,MT "
            Else
                ' Same as the specific-MT query above, with the payment filter added and Datum
                ' qualified as MprGlava.Datum.
                SqlTxt = "select Identifikatori.NazivIdent,x.Iden" & Me.cboIdentifikator.SelectedValue.ToString & " as IdentID,x.MT, x.IDArtikla, X.NazivArtikla, X.Kol, X.Uk from Identifikatori " _
                    & "right join (select " _
                    & "Iden" & Me.cboIdentifikator.SelectedValue.ToString & ", MT, Mprstavke.IDArtikla , " _
                    & " MprStavke.NazivArtikla, " _
                    & " sum(Kolicina) as Kol, sum(MprStavke.Kolicina*MPRStavke.MPC*(1-MPRStavke.Popust/100)*(1-MPRGlava.Popust/100)) as Uk " _
                    & "from mprglava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " _
                    & "inner join (select distinct MPRPlacanja.ID from MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2) P on P.ID=MPRGlava.ID " _
                    & "inner join Artikli on MPRStavke.IDArtikla=Artikli.ID " _
                    & " where MprGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                    & " group by MT,iden" & Me.cboIdentifikator.SelectedValue.ToString & ",IDArtikla,NazivArtikla ) X on Identifikatori.IdentID=x.Iden" & Me.cboIdentifikator.SelectedValue.ToString _
                    & " where Identifikatori.IDGrupe = " & Me.cboIdentifikator.SelectedValue.ToString & "  and x.MT=" & Me.cboMT.SelectedValue.ToString & " order by NazivIdent,NazivArtikla,MT "
            End If
        End If


        ' The result columns are read by name below, so the aliases IdentID, MT, NazivIdent,
        ' IDArtikla, NazivArtikla, Kol and Uk must stay in every SQL variant.
        rDT = modSmartOffice.SelectResult(SqlTxt, Nothing, True)
        For i As Integer = 0 To rDT.Rows.Count - 1
            If i = 0 Or rDT.Rows(i)("MT") <> tMT Then
                ' Looks up the display name for the row's MT; when the lookup is skipped, slots 0
                ' and 1 of mRed keep their values from an earlier row, because the array is
                ' reused.
                rMT = modSmartOffice.SelectResult("Select NazivMT from MT where MT=" & rDT.Rows(i)("MT"), Nothing, True)
                ' No MT row was found: MT 0 (the merged total) shows "-", and any other unknown MT
                ' shows "???".
                If rMT.Rows.Count = 0 Then
                    If rDT.Rows(i)("MT") = 0 Then
                        mRed(1) = "-"
                    Else
                        mRed(1) = "???"
                    End If
                Else
                    mRed(1) = rMT.Rows(0)("NazivMT")
                End If
                mRed(0) = rDT.Rows(i)("MT")
            End If
            ' Rows.Add with an object array fills grid columns by position, so slots 0 to 7 must
            ' follow the grid's column order: MT, MT name, IdentID, NazivIdent, IDArtikla,
            ' NazivArtikla, Kol, Uk.
            mRed(2) = rDT.Rows(i)("IdentID")
            mRed(3) = rDT.Rows(i)("NazivIdent")
            mRed(4) = rDT.Rows(i)("IDArtikla")
            mRed(5) = rDT.Rows(i)("NazivArtikla")
            mRed(6) = rDT.Rows(i)("Kol")
            mRed(7) = rDT.Rows(i)("Uk")
            Me.dgvPregled.Rows.Add(mRed)
        Next
        ' Saving these values after filling the grid lets the report header match the data shown,
        ' even if the controls change before printing.
        mPrikazMT = Me.cboMT.Text
        mPrikazOd = Me.dtpDatumOd.Value
        mPrikazDo = Me.dtpDatumDo.Value

    End Sub

    ''' <summary>
    ''' While the combo is being bound, SelectedValue can be Nothing or a DataRowView, so comparing
    ''' it with 0 can throw; the Catch ignores those calls.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        Try
            If Me.cboMT.SelectedValue = 0 Then
                Me.chkRazdvoji.Visible = True
            Else
                Me.chkRazdvoji.Visible = False
            End If
        Catch ex As Exception
            'nista kada se ucitava combobox ili ocem refres
        End Try

    End Sub

    ''' <summary>
    ''' Builds a DataTable from the grid's current rows rather than querying again, so the report
    ''' prints exactly what is on screen.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' poruka_radim is called with False before the work and with True on both the success
            ' and failure paths.
            poruka_radim(False, "", "")
            ' DoEvents lets pending window messages run before the report is built.
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim tblOd, tblDo As DataColumn
            ' The column names and types here must match the fields defined in
            ' rptPregledPoIdentifikatorima.
            Dim T As New DataTable
            tblOd = New DataColumn("MT", GetType(Int64))
            tblDo = New DataColumn("NazivMT", GetType(String))
            Dim tblOd1, tblDo1 As DataColumn
            tblOd1 = New DataColumn("IdentID", GetType(Int64))
            tblDo1 = New DataColumn("IdentNaziv", GetType(String))
            Dim tblOd2, tblDo2 As DataColumn
            tblOd2 = New DataColumn("IdArtikla", GetType(Int64))
            tblDo2 = New DataColumn("NazivArtikla", GetType(String))
            Dim tblOd21, tblDo21 As DataColumn
            tblOd21 = New DataColumn("Kolicina", GetType(Decimal))
            tblDo21 = New DataColumn("MPC", GetType(Decimal))

            T.Columns.Add(tblOd)
            T.Columns.Add(tblDo)
            T.Columns.Add(tblOd1)
            T.Columns.Add(tblDo1)
            T.Columns.Add(tblOd2)
            T.Columns.Add(tblDo2)
            T.Columns.Add(tblOd21)
            T.Columns.Add(tblDo21)
            Dim R As System.Data.DataRow
            ' Cells are read by column name here, while btnPrikazi_Click fills them by position,
            ' so renaming or reordering grid columns affects the two methods differently.
            For i As Integer = 0 To dgvPregled.RowCount - 1

                R = T.NewRow
                R("MT") = dgvPregled.Rows(i).Cells("MT").Value
                R("NazivMT") = dgvPregled.Rows(i).Cells("NazivMT").Value
                R("IdentID") = dgvPregled.Rows(i).Cells("IdentID").Value
                R("IdentNaziv") = dgvPregled.Rows(i).Cells("IdentNaziv").Value
                R("IdArtikla") = dgvPregled.Rows(i).Cells("IDArtikla").Value
                R("NazivArtikla") = dgvPregled.Rows(i).Cells("NazivArtikla").Value
                R("Kolicina") = dgvPregled.Rows(i).Cells("Kolicina").Value
                R("MPC") = dgvPregled.Rows(i).Cells("MPC").Value

                T.Rows.Add(R)
            Next


            ' The report is assigned to the viewer on frmCR before its parameters are set; all of
            ' them must be set before the viewer is shown.
            Dim Report As New rptPregledPoIdentifikatorima
            Report.SetDataSource(T)
            frmCR.CrystalReportViewer1.ReportSource = Report

            ' Each parameter name must exist in the report; a missing name throws, and the Catch
            ' shows the error in a message box.
            Report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            Report.SetParameterValue("mIdentifikator", ml_string(2147, "Identifikator:"))
            Report.SetParameterValue("mPeriod", ml_string(417, "Period:"))

            Report.SetParameterValue("mRB", ml_string(57, "RB"))
            Report.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            Report.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            Report.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            ' mMeduzbroj and mMeduzbroj2 get the same label, one for each of two report
            ' parameters.
            Report.SetParameterValue("mMeduzbroj", ml_string(6568, "Međuzbroj "))
            Report.SetParameterValue("mMeduzbroj2", ml_string(6568, "Međuzbroj "))
            Report.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))

            Report.SetParameterValue("NaslovDokumenta", ml_string(6569, "PREGLED REALIZACIJE PO IDENTIFIKATORIMA"))
            Report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            Report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            Report.SetParameterValue("Tel", mTelefon)
            Report.SetParameterValue("Fax", mFax)
            Report.SetParameterValue("Ziro", mZiro)
            Report.SetParameterValue("MB", mOIB)
            Report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            Report.SetParameterValue("mFax", ml_string(23, "Fax:"))
            Report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            Report.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' MT comes from the value saved at display time, but Identifikator is read from the
            ' combo now, so changing the group after displaying prints the new group's name over
            ' the old data.
            Report.SetParameterValue("MT", mPrikazMT)
            Report.SetParameterValue("Identifikator", Me.cboIdentifikator.Text)


            ' The footer text combines the label with the version's Major.Minor.Build, the machine
            ' name, the user name and the current timestamp in dd.MM.yyyy HH:mm:ss format.
            Report.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            Report.SetParameterValue("DatumOd", mPrikazOd)
            ' The radio button is read at print time, not display time, so its label reflects the
            ' current choice.
            If Me.rbSreprezentacijom.Checked = True Then
                Report.SetParameterValue("Reprezentacija", ml_string(5057, "REPREZENTACIJA UKLJUČENA"))
            Else
                Report.SetParameterValue("Reprezentacija", ml_string(5058, "REPREZENTACIJA NIJE UKLJUČENA"))
            End If
            Report.SetParameterValue("DatumDo", mPrikazDo)
            ' frmCR is shown modelessly, so this form stays usable while the report is open.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' Restores the poruka_radim state before showing the error, so a failure does not
            ' leave it set as it was at the start.
            poruka_radim(True, "", "")
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
