' Builds a turnover and closing-stock listing from a chosen MT entry, date range, department
' filter, item type and sort order, shows it in a grid, and prints it as a Crystal Reports report.
' The Prikazi button runs KnjigaPrometaProc, which turns the checkbox and radio choices into
' numeric codes and passes them, with the department list held in lblOdjel, to
' KnjigaPrometaIZakljStanje. lblOdjel is state shared between methods: "0" means all departments,
' and any other value is a comma-separated ID list set through chkSviOdjeli. Printing takes
' whatever table the last Prikazi click put in the grid.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmKnjigaPrometa_ZakljucnoStanje
    Inherits XtraForm

    Private Sub frmKnjigaPrometa_ZakljucnoStanje_Load(sender As Object, e As EventArgs) Handles Me.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default MT comes from a saved user setting; Val turns a missing or non-numeric value
        ' into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        dtpDatum.Value = Date.Now.Date

        ' "0" is the all-departments marker that KnjigaPrometaProc and chkSviOdjeli_CheckedChanged
        ' both test for.
        lblOdjel.Text = "0"
    End Sub

    Private Sub KnjigaPrometaProc()
        Dim T As DataTable = Nothing

        Try
            ' Errors from the indicator call or DoEvents are swallowed so the report still loads;
            ' DoEvents lets the form repaint before the query blocks.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        ' Sort codes: 1 alphabetical, 2 by department, 3 for the remaining option.
        Dim Sort As Int32 = 1
        If rbSortAbeceda.Checked = True Then
            Sort = 1
        Else
            If rbSordOdjeli.Checked = True Then
                Sort = 2
            Else
                Sort = 3
            End If
        End If

        Try
            Dim Datum1 As Date = dtpDatumOd.Value
            Dim Datum As Date = dtpDatum.Value

            Dim CUSTOM_G As String = ""
            Dim N As String = ""
            Dim G() As String = New String(0) {}
            ' For lblOdjel "3,7" the loop looks up both IDs, so N becomes the two department names
            ' joined by a comma, with no trailing comma after the last one.
            G = Split(lblOdjel.Text, ",")
            If G.Count > 0 And lblOdjel.Text <> "0" Then
                CUSTOM_G = " and ("
                N = ""
                For i = 0 To G.Count - 1
                    CUSTOM_G += " Artikli.Odjel = " + G(i)

                    Dim nazivOdjela = SelectResult("Select Naziv from Odjeli where ID=" & G(i), Nothing, True)

                    If i = G.Count - 1 Then
                        CUSTOM_G += " ) "
                        ' Rows(0) assumes each ID exists in Odjeli; a missing ID raises an error
                        ' that the Catch below reports.
                        N = N & nazivOdjela.Rows(0)("Naziv")
                    Else
                        CUSTOM_G += " or"
                        N = N & nazivOdjela.Rows(0)("Naziv") & ","
                    End If

                Next
            Else
                CUSTOM_G = ""
                N = ml_string(3616, "SVI ODJELI - GRUPE PROIZVODA")
            End If

            lblOdjelNaziv.Text = N

            Dim TipArtikla As Int32 = 3
            ' Clearing both boxes is treated as choosing both, and the boxes are re-ticked so the
            ' form shows what was used.
            If chkHrana.Checked = False And chkPice.Checked = False Then
                chkHrana.Checked = True
                chkPice.Checked = True
            End If

            ' Item type codes: 3 for both, 1 for chkHrana only, 2 for chkPice only.
            If chkHrana.Checked = True And chkPice.Checked = True Then
                TipArtikla = 3
            ElseIf chkHrana.Checked = True And chkPice.Checked = False Then
                TipArtikla = 1
            ElseIf chkHrana.Checked = False And chkPice.Checked = True Then
                TipArtikla = 2
            End If


            ' Start and end dates are widened to 00:00:00 and 23:59:59, so the range covers both
            ' whole days. The raw lblOdjel text is passed, so "0" requests all departments.
            T = KnjigaPrometaIZakljStanje(CInt(cboMT.SelectedValue), CDate(Format(Datum1, "yyyy-MM-dd 00:00:00")), CDate(Format(Datum, "yyyy-MM-dd 23:59:59")), lblOdjel.Text, TipArtikla, 2, Sort)

            dgvKnjigaPrometa.DataSource = T
            ' Clears the default row highlight after rebinding.
            dgvKnjigaPrometa.ClearSelection()

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(3617, "GREŠKA PRI PRIKAZU KNJIGE PROMETA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnPrikazi_Click(sender As Object, e As EventArgs) Handles btnPrikazi.Click
        KnjigaPrometaProc()
    End Sub

    Private Sub btnOdustani_Click(sender As Object, e As EventArgs) Handles btnOdustani.Click
        Close()
    End Sub


    Private Sub btnIspis_Click(sender As Object, e As EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim mRepName As New rptKnjigaPrometa

            ' The report is bound to the grid's current table; if Prikazi has not run, there is no
            ' loaded data to print.
            mRepName.SetDataSource(dgvKnjigaPrometa.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = mRepName

            ' Each caption comes from ml_string by ID, with the given text as fallback, so the
            ' report follows the UI language.
            mRepName.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            mRepName.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            mRepName.SetParameterValue("mRB", ml_string(57, "RB"))
            mRepName.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            mRepName.SetParameterValue("mDonos", ml_string(1146, "Donos"))
            mRepName.SetParameterValue("mPrimljeno", ml_string(1147, "Primljeno"))
            mRepName.SetParameterValue("mUkupno", ml_string(2063, "Ukupno"))
            mRepName.SetParameterValue("mProdano", ml_string(1149, "Prodano"))
            mRepName.SetParameterValue("mOstatak", ml_string(6431, "Ostatak"))
            mRepName.SetParameterValue("mCijena", ml_string(677, "Cijena"))
            mRepName.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            mRepName.SetParameterValue("mUkupanIznos", ml_string(6396, "UKUPAN IZNOS:"))

            mRepName.SetParameterValue("NaslovDokumenta", ml_string(6432, "KNJIGA PROMETA I ZAKLJUČNO STANJE"))

            mRepName.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            mRepName.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            mRepName.SetParameterValue("Tel", mTelefon)
            mRepName.SetParameterValue("Fax", mFax)
            mRepName.SetParameterValue("Ziro", mZiro)
            mRepName.SetParameterValue("MB", mOIB)

            mRepName.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            mRepName.SetParameterValue("mFax", ml_string(23, "Fax:"))
            mRepName.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            mRepName.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' Footer line combining a label, the major.minor.build version, the machine name, the
            ' user name and the print time.
            mRepName.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))


            ' Uses the displayed MT name and the raw date-picker values, not the day-widened
            ' values sent to the query.
            mRepName.SetParameterValue("MT", cboMT.Text)
            mRepName.SetParameterValue("DatumOd", dtpDatumOd.Value)
            mRepName.SetParameterValue("DatumDo", dtpDatum.Value)
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' A failure here resets the busy indicator and shows the error message.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(3617, "GREŠKA PRI PRIKAZU KNJIGE PROMETA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub chkSviOdjeli_CheckedChanged(sender As Object, e As EventArgs) Handles chkSviOdjeli.CheckedChanged
        ' Unchecking opens the department picker and stores its result in lblOdjel.
        If chkSviOdjeli.Checked = False Then
            lblOdjel.Text = frmFindOdjeli.FindOdjeli()
            ' An empty pick reverts to all departments. Re-ticking the box raises this handler
            ' again and runs the Else branch, which clears lblOdjelNaziv.
            If lblOdjel.Text = "" Then
                lblOdjel.Text = "0"
                chkSviOdjeli.Checked = True
            End If
        Else
            lblOdjel.Text = "0"
            lblOdjelNaziv.Text = ""
        End If
    End Sub


    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so the controls exist when postavi_boje sets the form
        ' colour.
        Me.BackColor = postavi_boje(Me)
        ' Sets DevExpress message boxes to use MsgBoxLocalizer for their button texts.
        Localizer.Active = New MsgBoxLocalizer()

    End Sub


End Class
