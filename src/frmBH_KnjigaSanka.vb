' Loads the result of the BH_KnjigaSanka stored procedure for one MT and one day into a grid, and
' prints that grid's data through a Crystal report. On open, the form fills the MT list. Prikazi
' runs KnjigaPrometaProc, which resolves department names from lblOdjel, calls the procedure and
' binds the grid. Ispis hands the grid's DataSource to rptBH_KnjigaSanka, so the printout always
' reflects the last successful load. Both long actions call poruka_radim with False before the
' work and with True afterwards, including on error.
Imports System.Data.SqlClient

Public Class frmBH_KnjigaSanka

    Public Sub New()
        InitializeComponent()
        ' Localizer.Active is a static DevExpress setting, so assigning it here changes message
        ' texts for every DevExpress control in the process, not only this form.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmBH_KnjigaSanka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT is read from the per-user VB registry settings under Bratenex/OM/DefMT,
        ' and Val turns a missing or non-numeric value into 0 before it is matched against the MT
        ' value member.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        dtpDatum.Value = Now.Date
        ' The value "0" means no department filter; any other value is a comma-separated list of
        ' Odjeli IDs that KnjigaPrometaProc splits.
        lblOdjel.Text = "0"
    End Sub

    Private Sub KnjigaPrometaProc()
        Dim dt As DataTable = Nothing
        Dim param() As SqlParameter
        Dim Sort As Integer
        Dim strNazivOdjela As String = ""
        Dim strSQLString As String
        Dim strOdjeliNaziv As DataTable
        Dim i As Integer

        Try
            ' This turns the busy indicator on, and the empty Catch keeps a failure here from
            ' stopping the load.
            poruka_radim(False, "", "")
        Catch ex As Exception
        End Try
        Sort = 1
        Try
            Dim DateStart As DateTime = dtpDatum.Value
            Dim DateEnd As DateTime = dtpDatum.Value
            strNazivOdjela = ""
            strSQLString = ""
            Dim strOdjeli(0) As String
            ' With lblOdjel "3,5", the loop looks up each ID in Odjeli and builds the caption
            ' "Name3,Name5", adding a comma after every name except the last.
            strOdjeli = Split(lblOdjel.Text, ",")
            If strOdjeli.Count > 0 And lblOdjel.Text <> "0" Then
                strSQLString = " and ("
                For i = 0 To strOdjeli.Count - 1
                    strSQLString = strSQLString & " Artikli.Odjel = " & strOdjeli(i)
                    strOdjeliNaziv = SelectResult("Select Naziv from Odjeli where ID=" & CLng(strOdjeli(i)), Nothing, True)
                    If i = strOdjeli.Count - 1 Then
                        strSQLString = strSQLString & " ) "
                        ' Rows(0) expects each ID to exist in Odjeli; if one is missing, the
                        ' exception reaches the outer Catch and is shown to the user.
                        strNazivOdjela = strNazivOdjela & strOdjeliNaziv.Rows(0).Item("Naziv")
                    Else
                        strSQLString = strSQLString & " or"
                        strNazivOdjela = strNazivOdjela & strOdjeliNaziv.Rows(0).Item("Naziv") & ","
                    End If

                Next
            Else
                strSQLString = ""
                strNazivOdjela = MLString.ml_string(3616, "SVI ODJELI - GRUPE PROIZVODA")
            End If
            lblOdjelNaziv.Text = strNazivOdjela
            Try
                param = New SqlParameter(4) {}
                Dim cmd As New SqlCommand
                param(0) = New SqlParameter("@MT", SqlDbType.Int)
                param(0).Value = cboMT.SelectedValue
                param(1) = New SqlParameter("@dateStart", SqlDbType.DateTime)
                ' Both bounds come from the same picked day, D 00:00:00 to D 23:59:59, so the
                ' procedure covers exactly that one day; the formatted strings become DateTime
                ' values through the parameter type.
                param(1).Value = Format(dtpDatum.Value, "yyyy-MM-dd")
                param(2) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
                param(2).Value = Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")
                param(3) = New SqlParameter("@tip", SqlDbType.Int)
                ' @tip takes the module-level mStanjeArtikala value, while @Sort stays fixed at 1.
                param(3).Value = mStanjeArtikala
                param(4) = New SqlParameter("@Sort", SqlDbType.Int)
                param(4).Value = Sort
                ' If the procedure fails, SelectFromSP returns Nothing, and the check below
                ' passes the error to the outer Catch, which shows it.
                dt = SelectFromSP("BH_KnjigaSanka", param, Nothing)
            Catch ex As Exception
            End Try
            If dt Is Nothing Then Throw New Exception(MLString.ml_string(3406, "GREŠKA PRI UČITAVANJU PODATAKA !"))

            dgvKnjigaPrometa.DataSource = dt
            ' This stops the grid from highlighting its first row right after binding.
            dgvKnjigaPrometa.ClearSelection()
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' The busy indicator is reset before the message box so that it does not stay on
            ' behind the error.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(3617, "GREŠKA PRI PRIKAZU KNJIGE PROMETA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        KnjigaPrometaProc()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
        Catch ex As Exception
        End Try
        Try
            Dim myRpt As New rptBH_KnjigaSanka
            ' The report reads the table the grid last bound, while the MT and DatumOd parameters
            ' below come from the current controls, which may have changed since the last Prikazi
            ' run.
            myRpt.SetDataSource(dgvKnjigaPrometa.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = myRpt
            myRpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            myRpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            myRpt.SetParameterValue("Tel", mTelefon)
            myRpt.SetParameterValue("Fax", mFax)
            myRpt.SetParameterValue("Ziro", mZiro)
            myRpt.SetParameterValue("MB", mOIB)
            myRpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            myRpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            myRpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            myRpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            ' The footer text combines the version's major, minor and build numbers with the
            ' machine name, the user name and the print time.
            myRpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))
            myRpt.SetParameterValue("MT", cboMT.Text)
            myRpt.SetParameterValue("DatumOd", dtpDatum.Value)

            ' frmCR is shown maximized through its default instance, only after the report source
            ' and all parameters are set.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' On failure the busy indicator is reset and the error is shown.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(3617, "GREŠKA PRI PRIKAZU KNJIGE PROMETA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
