' Handles the select-all checkbox, external-interface invoicing and the goods ("robni") report for
' the invoice overview grid dgGlava. The checkbox writes the Odabir cell on each grid row. The
' interface button reads the settings for the chosen cboMT and cboKupac into one table and passes
' it to frmFakturirajVI as a modal dialog. The report button runs promet_artikli_all_po_id over
' the IDs of all grid rows and binds the result to rpt_robno_virmani in the frmCR viewer. The same
' combo selections also fill the report header.
Imports System.Data.SqlClient
Partial Public Class frmPregledVirmanskihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub chkOznaciRacune_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOznaciRacune.CheckedChanged
        ' An empty grid leaves nothing to mark, so the handler returns before either loop.
        If dgGlava.RowCount = 0 Then Exit Sub
        If chkOznaciRacune.Checked Then
            ' Each row's Odabir cell is set to the checkbox state, so unchecking clears every row,
            ' not only the ones the checkbox had marked.
            For i = 0 To dgGlava.RowCount - 1
                dgGlava.Rows(i).Cells("Odabir").Value = True
            Next
        Else
            For i = 0 To dgGlava.RowCount - 1
                dgGlava.Rows(i).Cells("Odabir").Value = False

            Next
        End If
    End Sub
#Region "Vanjski Interface"
    Private Sub btnFakturirajVI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFakturirajVI.Click
        Dim dttVirmani As DataTable = Nothing
        ' Returns one row per matching configuration: only template 'GI' with smjer = 1 for the
        ' selected cost center and partner. Connection fields (server, baza, korisnik, port,
        ' password) come from MT_VanjskiInterface, mapping fields (KasaFaktura, Stol, Porez,
        ' Operater, rabat and others) from MT_DobavljacMAP.
        dttVirmani = SelectResult(" Select MT.NazivMT,Adresar.NazivTvrtke, " & _
                                  "mtvi.MT,mtvi.idpartner,mtvi.server," & _
                                  "mtvi.baza,mtvi.korisnik,mtvi.port," & _
                                  "mtvi.password, mt_dobmap.KasaFaktura," & _
                                  "mt_dobmap.KasaCjenika,mt_dobmap.Stol," & _
                                  "mt_dobmap.Porez,mt_dobmap.Operater," & _
                                  "mt_dobmap.rabat from MT_VanjskiInterface mtvi inner join VanjskiInterface_Templ vitmp on vitmp.id_vi_templ=mtvi.id_vi_templ " & _
                                  "inner join MT_DobavljacMAP mt_dobmap on mt_dobmap.MT=mtvi.MT and mt_dobmap.iddobavljac=mtvi.idpartner " & _
                                  "inner join MT on MT.MT=mtvi.MT " & _
                                  "inner join Adresar on Adresar.ID=mtvi.idpartner where mtvi.MT=" & cboMT.SelectedValue & _
                                  " and vitmp.naziv_vi_templ='GI' and vitmp.smjer=1 and mtvi.idpartner=" & cboKupac.SelectedValue, Nothing, True)
        ' If no configuration matches, the click does nothing and shows no message.
        If dttVirmani.Rows.Count > 0 Then
            Dim f As New frmFakturirajVI(dttVirmani)
            f.ShowDialog()
        End If
    End Sub
#End Region
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
        Dim mColor As System.Drawing.Color
    End Sub

    Private Sub cb_poBrFakture_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_poBrFakture.CheckedChanged
        ' The grid is reloaded only while the invoiced view is selected; in the other view the
        ' checkbox change has no effect.
        If rbFakturirano.Checked = True Then
            PrikaziNew(1)
        End If
    End Sub

    Private Sub btnRobno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRobno.Click
        Dim bOdvojiIce As Boolean = False
        If DevExpress.XtraEditors.XtraMessageBox.Show("Odvojiti hranu i piće ?", "Robni ispis", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            bOdvojiIce = True
        End If
        Dim idovi As String = ""
        ' Joins the ID of every row, checked in Odabir or not, with commas between them. For
        ' example, rows with IDs 5, 8 and 13 give "5,8,13", with no trailing comma.
        For i = 0 To dgGlava.RowCount - 1
            idovi = idovi & dgGlava.Rows(i).Cells("ID").Value.ToString
            If i < dgGlava.RowCount - 1 Then
                idovi = idovi & ","
            End If
        Next
        ' The string is empty only when the grid has no rows; no procedure call or report follows
        ' then.
        If idovi = "" Then Exit Sub
        Dim strSQL As String = ""
        Dim myDSt2 As DataSet = Nothing
        Dim Labele2(1) As String
        Dim myPar2(0) As SqlClient.SqlParameter, myParV2(0) As SqlClient.SqlParameter
        myPar2(0) = New SqlClient.SqlParameter("@idovi_racuna", SqlDbType.NVarChar)
        myPar2(0).Value = idovi

        ' SelectDSFromSP returns Nothing when the procedure fails; the error is then shown and no
        ' report is built.
        Try
            ' If this call throws, the Catch leaves myDSt2 as Nothing, so the check below covers
            ' both kinds of failure.
            myDSt2 = SelectDSFromSP("promet_artikli_all_po_id", myPar2, Labele2, Nothing)
        Catch ex As Exception

        End Try
        If myDSt2 Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3406, "GREŠKA PRI UČITAVANJU PODATAKA !"), "Robni ispis", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim rptRobno As rpt_robno_virmani

        Try
            ' Called with False before building the report and with True after it, on the success
            ' path and in the Catch, so every exit from this block closes the call made here.
            poruka_radim(False, "", "")
            rptRobno = New rpt_robno_virmani
            ' The dataset must hold at least two tables: table 1 feeds the "porezi" subreport and
            ' table 0 the main report.
            rptRobno.Subreports("porezi").SetDataSource(myDSt2.Tables(1))
            rptRobno.SetDataSource(myDSt2.Tables(0))
            frmCR.CrystalReportViewer1.ReportSource = rptRobno
            rptRobno.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rptRobno.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            rptRobno.SetParameterValue("mNazivTvrtke", cboKupac.Text)
            rptRobno.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptRobno.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptRobno.SetParameterValue("Tel", mTelefon)
            rptRobno.SetParameterValue("Fax", mFax)
            rptRobno.SetParameterValue("Ziro", mZiro)
            rptRobno.SetParameterValue("MB", mOIB)
            rptRobno.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rptRobno.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rptRobno.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rptRobno.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            rptRobno.SetParameterValue("MT", cboMT.Text)
            ' The title follows the radio button, so the printed heading matches the invoiced or
            ' uninvoiced view the grid was loaded in.
            rptRobno.SetParameterValue("Dokument", IIf(rbFakturirano.Checked = True, "ROBNI ISPIS FAKTURIRANIH RAČUNA", "ROBNI ISPIS NEFAKTURIRANIH RAČUNA"))
            ' Both period dates are passed as day.month.year text, not as date values.
            rptRobno.SetParameterValue("DatumOd", Format(dtpDatumOd.Value, "dd.MM.yyyy"))
            rptRobno.SetParameterValue("DatumDo", Format(dtpDatumDo.Value, "dd.MM.yyyy"))
            ' The footer string combines the application's major.minor.build version, the machine
            ' name, the user name and the current timestamp.
            rptRobno.SetParameterValue("rptInfo", " SmartOffice Ver:" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            poruka_radim(True, "", "")
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' Closes the call made at the start of the Try even when building the report fails,
            ' then shows the exception text.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Robni ispis", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub
End Class
