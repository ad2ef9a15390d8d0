' Prints a report of the articles for a chosen MT. On load, the combo box is filled from the MT
' table, and a stored default is preselected. On print, the StanjeiNCnaDanNew stored procedure
' returns the article rows. Each article then gets a supplier, either from a fixed label or from
' its newest matching calculation. The rows are copied into a local DataTable and shown as a
' Crystal report in frmCR, with a progress bar updated during the loop.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Public Class frmPregledArtikalaUBaziTRG

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            ' The busy message is shown before the slow work. It is wrapped in its own Try, so a
            ' failure here does not stop printing. The error path calls it again with True.
            modSmartOffice.poruka_radim(False)
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Dim stSQL As String = ""
        ' This one command is reused for every per-article supplier lookup. A CommandTimeout of 0
        ' makes ADO.NET wait without a time limit.
        Dim cmdSQL As New SqlCommand("", modSmartOffice.myConnection)
        cmdSQL.CommandTimeout = 0
        ' This table collects one row per article, including the resolved supplier. It is the data
        ' source handed to the report.
        Dim dtSQL As New DataTable
        Dim IDArtikla As New DataColumn("IDArtikla", Type.GetType("System.Int64"))
        Dim Sifra As New DataColumn("Sifra", Type.GetType("System.String"))
        Dim EAN As New DataColumn("EAN", Type.GetType("System.String"))
        Dim Naziv As New DataColumn("Naziv", Type.GetType("System.String"))
        Dim NC As New DataColumn("NC", Type.GetType("System.Decimal"))
        Dim MPC As New DataColumn("MPC", Type.GetType("System.Decimal"))
        Dim Ambalaza As New DataColumn("Ambalaza", Type.GetType("System.Decimal"))
        Dim PDV_P As New DataColumn("PDV_P", Type.GetType("System.Decimal"))
        Dim Dobavljac As New DataColumn("Dobavljac", Type.GetType("System.Int64"))
        Dim DobavljacNaziv As New DataColumn("DobavljacNaziv", Type.GetType("System.String"))
        dtSQL.Columns.Add(IDArtikla)
        dtSQL.Columns.Add(Sifra)
        dtSQL.Columns.Add(EAN)
        dtSQL.Columns.Add(Naziv)
        dtSQL.Columns.Add(NC)
        dtSQL.Columns.Add(MPC)
        dtSQL.Columns.Add(Ambalaza)
        dtSQL.Columns.Add(PDV_P)
        dtSQL.Columns.Add(Dobavljac)
        dtSQL.Columns.Add(DobavljacNaziv)
        Try
            ' An upper bound of 6 gives seven slots, indexes 0 to 6, one per stored procedure
            ' parameter.
            Dim sqlParam(6) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
            sqlParam(0).Value = Me.cboMT.SelectedValue
            sqlParam(1) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            ' The date is passed as a formatted string into a DateTime parameter. The seconds are
            ' kept, but any fraction of a second is lost.
            sqlParam(1).Value = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
            sqlParam(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
            sqlParam(2).Value = "T"
            sqlParam(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
            sqlParam(3).Value = 0
            sqlParam(4) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
            sqlParam(4).Value = 0
            sqlParam(5) = New SqlClient.SqlParameter("@tip", SqlDbType.Int)
            sqlParam(5).Value = 2
            sqlParam(6) = New SqlClient.SqlParameter("@tip_nc", SqlDbType.Int)
            sqlParam(6).Value = mVrstaNC

            Dim dt As DataTable = modSmartOffice.SelectFromSP("StanjeiNCnaDanNew", sqlParam)
            ' Both values are reassigned on every pass through the loop, so no supplier carries
            ' over from one article to the next.
            Dim ID_Dobavljaca As Int64 = -1, naziv_dobavljaca As String = ""
            If dt.Rows.Count > 0 Then
                prog.Visible = True
                ' Value runs from 0 to Count-1, so the bar stops one step short of Maximum. For
                ' example, 200 rows end at 199.
                prog.Maximum = dt.Rows.Count
                prog.Value = 0
                Application.DoEvents()
                ' Each article that is not Vrsta 93 costs one extra database round trip. DoEvents
                ' keeps the form repainting during the loop.
                For i As Integer = 0 To dt.Rows.Count - 1
                    prog.Value = i
                    Application.DoEvents()
                    ' Rows with Vrsta 93 skip the lookup and get supplier -2 with the
                    ' production-articles label.
                    If dt.Rows(i).Item("Vrsta") = 93 Then
                        ID_Dobavljaca = -2
                        naziv_dobavljaca = ml_string(4982, "PROIZVODNI ARTIKLI")
                    Else
                        ' Selects suppliers from calculations with Zakljuceno=1 and Storno=0 for
                        ' this MT and article, valid from now or earlier. The newest DatumZaklj
                        ' comes first, and only the first row is used.
                        stSQL = " SELECT KalkulacijeG.Dobavljac, Adresar.NazivTvrtke FROM KalkulacijeG INNER JOIN  KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " &
                                " inner join Adresar on Adresar.ID = KalkulacijeG.Dobavljac " &
                                " WHERE KalkulacijeG.Zakljuceno=1 AND KalkulacijeG.Storno=0  and KalkulacijeG.MT = @MT" &
                                " AND KalkulacijeS.IDArtikla = @IDArtikla" &
                                " AND KalkulacijeG.VrijediOd <= @VrijediOd" &
                                " ORDER BY KalkulacijeG.DatumZaklj DESC"
                        cmdSQL.CommandText = stSQL
                        ' The command is reused on every iteration. Without clearing, the same
                        ' parameter names would be added again and the query would fail.
                        cmdSQL.Parameters.Clear()
                        ' If(x, DBNull.Value) sends a database null when the value is Nothing.
                        cmdSQL.Parameters.AddWithValue("@MT", If(Me.cboMT.SelectedValue, DBNull.Value))
                        cmdSQL.Parameters.AddWithValue("@IDArtikla", If(dt.Rows(i).Item("IDArtikla"), DBNull.Value))
                        cmdSQL.Parameters.Add("@VrijediOd", SqlDbType.DateTime).Value = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
                        Dim dtMT As New DataTable
                        Using daSQL As New SqlDataAdapter(cmdSQL)
                            daSQL.Fill(dtMT)
                        End Using
                        ' No matching calculation gives supplier -1 with the no-calculation label.
                        ' This keeps -1 and -2 apart from real supplier IDs in the report.
                        If dtMT.Rows.Count = 0 Then
                            ID_Dobavljaca = -1
                            naziv_dobavljaca = ml_string(4983, "ARTIKLI BEZ KALKULACIJE")
                        Else
                            ' Row 0 holds the most recently closed calculation, so its supplier
                            ' wins over older ones.
                            ID_Dobavljaca = dtMT.Rows(0).Item("Dobavljac")
                            naziv_dobavljaca = dtMT.Rows(0).Item("NazivTvrtke")
                        End If
                    End If

                    Dim NewRow As DataRow = dtSQL.NewRow

                    ' Columns are copied by name. The procedure's NazivArtikla becomes Naziv here.
                    NewRow.Item("IDArtikla") = dt.Rows(i).Item("IDArtikla")
                    NewRow.Item("Sifra") = dt.Rows(i).Item("Sifra")
                    NewRow.Item("EAN") = dt.Rows(i).Item("EAN")
                    NewRow.Item("Naziv") = dt.Rows(i).Item("NazivArtikla")
                    NewRow.Item("NC") = dt.Rows(i).Item("NC")
                    NewRow.Item("MPC") = dt.Rows(i).Item("MPC")
                    NewRow.Item("Ambalaza") = dt.Rows(i).Item("Ambalaza")
                    NewRow.Item("PDV_P") = dt.Rows(i).Item("PDV_P")
                    NewRow.Item("Dobavljac") = ID_Dobavljaca
                    NewRow.Item("DobavljacNaziv") = naziv_dobavljaca


                    dtSQL.Rows.Add(NewRow)
                Next

            End If

            ' Every label parameter uses ml_string with a fallback text, so the report's captions
            ' follow the application's language.
            Dim rpt As New rptPregledArtikalaUBaziTRG
            rpt.SetDataSource(dtSQL)
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            rpt.SetParameterValue("mSifra", ml_string(1475, "Šifra"))
            rpt.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
            rpt.SetParameterValue("mPDV", ml_string(974, "PDV %"))
            rpt.SetParameterValue("mNC", ml_string(117, "NC"))
            rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6485, "PREGLED ARTIKALA U SUSTAVU"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            rpt.SetParameterValue("MT", Me.cboMT.Text)
            ' The footer joins the version numbers, computer name, user name and the current time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' The report opens in frmCR, maximized. The progress bar is reset only after this
            ' succeeds.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            prog.Visible = False
            prog.Value = 0

        Catch ex As Exception
            ' Any failure, in the procedure call, a lookup or the report setup, ends up here. The
            ' rows built so far are discarded, the progress bar is reset, and a single localized
            ' error is shown.
            prog.Visible = False
            prog.Value = 0
            modSmartOffice.poruka_radim(True)
            XtraMessageBox.Show(ml_string(4984, "GREŠKA PRI ISPISU TRG ARTIKALA"), ml_string(4985, "ISPIS"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub frmPregledArtikalaUBaziTRG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MT supplies the combo's values and NazivMT its display text, sorted by name.
        cboMT.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT")
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT is read from the user's saved settings. Val turns a missing or
        ' non-numeric value into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The back color comes from postavi_boje. The active localizer is replaced with
        ' MsgBoxLocalizer before the form is used.
        Me.BackColor = postavi_boje(Me)
        ' Add any initialization after the InitializeComponent() call.
        Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
