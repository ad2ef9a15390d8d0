' Lets the user filter staged till inventory lists by till and list number, print the grid as a
' Crystal report, and append the grid's articles to an existing inventory document. The value of
' lblInvTRG decides whether the cost center and document ID come from frmInventuraUnos or from
' frmInventuraUnosUGO. Picking a till rebuilds the list combo, and the grid is then reloaded
' through btnPrikazi_Click, which calls Grid(False). The report prints whatever the grid currently
' holds. Adding items first checks that no grid article is already in the document, then inserts
' numbered rows inside one transaction.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Shared
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Partial Public Class frmInventuraSKasa
    Inherits DevExpress.XtraEditors.XtraForm

    Public IDPartner As Long = 0
    Public Sub New()
        InitializeComponent()
        BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so MsgBoxLocalizer takes effect for
        ' every DevExpress control in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
    Private Sub cboKasa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged
        Try
            Dim dtLista As DataTable
            ' A SelectedValue of 0 means all tills, so only the cost center filters the rows.
            ' GROUP BY yields each list number once, so a list 3 staged on tills 1 and 2 appears
            ' as a single entry.
            If cboKasa.SelectedValue = 0 Then
                dtLista = SelectResult("select brliste from tmp_inventuraskase where Kasa > 0 and  MT = " & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboMT.SelectedValue, frmInventuraUnosUGO.cboMT.SelectedValue) & " group by brliste order by brliste ", Nothing, True)
            Else
                dtLista = SelectResult("select brliste from tmp_inventuraskase where Kasa > 0 and  MT = " & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboMT.SelectedValue, frmInventuraUnosUGO.cboMT.SelectedValue) & " and Kasa = " & cboKasa.SelectedValue & " group by brliste order by brliste ", Nothing, True)
            End If

            ' Index 0 is always the "SVE LISTE" entry, so real list numbers start at index 1.
            ' Setting SelectedIndex to 0 after Clear changes it from -1 and raises
            ' cboLista_SelectedIndexChanged, which reloads the grid.
            cboLista.Items.Clear()
            cboLista.Items.Add("SVE LISTE")
            For idx As Integer = 0 To dtLista.Rows.Count - 1
                cboLista.Items.Add(dtLista.Rows(idx).Item("brliste"))
            Next
            cboLista.SelectedIndex = 0
        Catch ex As Exception
        End Try
        ' This is a separate Try, so the grid is still reloaded even if rebuilding the list combo
        ' failed.
        Try
            btnPrikazi_Click(sender, e)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Grid(False)
    End Sub
    Private Sub cboLista_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLista.SelectedIndexChanged
        Try
            btnPrikazi_Click(sender, e)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnIspisListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspisListe.Click
        Try
            poruka_radim(False, "", "")
            ' DoEvents lets the form repaint after poruka_radim before the report is built.
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim report As New rptInventurnaLista
            ' The report is bound to the grid's current DataSource, so it prints the rows from the
            ' last Grid call, not a fresh query.
            report.SetDataSource(dgvInvBrivovik.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = report

            ' Caption parameters take their text from ml_string, passing a number and the default
            ' wording shown.
            report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            report.SetParameterValue("mMjestoUnosa", ml_string(6393, "Mjesto unosa:"))
            report.SetParameterValue("mBrojListe", ml_string(6394, "Broj liste:"))

            report.SetParameterValue("mRB", ml_string(57, "RB"))
            report.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
            report.SetParameterValue("mMPC", ml_string(118, "MPC"))
            report.SetParameterValue("mKolicina", ml_string(446, "Količina"))

            report.SetParameterValue("mUkupnoKomada", ml_string(6395, "UKUPNO KOMADA:"))

            report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            report.SetParameterValue("Tel", mTelefon)
            report.SetParameterValue("Fax", mFax)
            report.SetParameterValue("Ziro", mZiro)
            report.SetParameterValue("MB", mOIB)
            report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            report.SetParameterValue("mFax", ml_string(23, "Fax:"))
            report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            report.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' The footer joins the version as major.minor.build, the machine name, the user name
            ' and the current time in dd.MM.yyyy HH:mm:ss format.
            report.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & _
                Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            report.SetParameterValue("MT", lblMT.Text)
            report.SetParameterValue("MjestoUnosa", cboKasa.Text)
            report.SetParameterValue("BrListe", cboLista.Text)

            ' The heading is chosen from RTVrstaDokumenta. Any value other than these eight leaves
            ' the VrstaDokumenta parameter unset.
            If RTVrstaDokumenta = enuDokumentRT.INVENTURA Then
                report.SetParameterValue("VrstaDokumenta", ml_string(4085, "INVENTURA - POPIS ARTIKALA SA RT-a"))
            ElseIf RTVrstaDokumenta = enuDokumentRT.INVENTURAUSKLADJENJE Then
                report.SetParameterValue("VrstaDokumenta", ml_string(4086, "INVENTURA USKLAĐENJE - POPIS ARTIKALA SA RT-a"))
            ElseIf RTVrstaDokumenta = enuDokumentRT.PRIMKA Then
                report.SetParameterValue("VrstaDokumenta", ml_string(4087, "PRIMKA - POPIS ARTIKALA SA RT-a"))
            ElseIf RTVrstaDokumenta = enuDokumentRT.MEDJUSKLADISNICAUL Then
                report.SetParameterValue("VrstaDokumenta", ml_string(4088, "MEĐUSKLADIŠNICA ULAZ - POPIS ARTIKALA SA RT-a"))
            ElseIf RTVrstaDokumenta = enuDokumentRT.MEDJUSKLADISNICAIZ Then
                report.SetParameterValue("VrstaDokumenta", ml_string(4089, "MEĐUSKLADIŠNICA IZLAZ - POPIS ARTIKALA SA RT-a"))
            ElseIf RTVrstaDokumenta = enuDokumentRT.POVRAT Then
                report.SetParameterValue("VrstaDokumenta", ml_string(4090, "POVRAT - POPIS ARTIKALA SA RT-a"))
            ElseIf RTVrstaDokumenta = enuDokumentRT.OTPISRTS Then
                report.SetParameterValue("VrstaDokumenta", ml_string(4091, "OTPIS - POPIS ARTIKALA SA RT-a"))
            ElseIf RTVrstaDokumenta = enuDokumentRT.INVENTURASKASE Then
                report.SetParameterValue("VrstaDokumenta", ml_string(4092, "INVENTURA S BRIVOVIK - POPIS ARTIKALA SA RT-a"))
            End If
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' The same poruka_radim call is made with True, and the exception text is appended to
            ' the error message.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4098, "Greška !") + vbCrLf + ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnDodajNaknadno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDodajNaknadno.Click
        Dim kom As String = ""
        Dim dt As DataTable = Nothing
        Dim cnDodatne As New SqlConnection(myConnection.ConnectionString)
        Dim Transakcije As SqlTransaction = Nothing
        Dim MaxIDStavke As Long = 0
        Dim CurrIDStavke As Long = 0

        ' Every grid article is looked up in the chosen InventuraS document. A single match stops
        ' the whole operation before anything is written, because only articles missing from the
        ' preparation may be added here.
        For CurrIDStavke = 0 To dgvInvBrivovik.Rows.Count - 1
            dt = SelectResult("SELECT * from InventuraS where ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue) & "AND IDArtikla=" & dgvInvBrivovik.Rows(CurrIDStavke).Cells("IDArtikla").Value, Nothing, True)
            If dt.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4093, "PRVO MORATE UČITATI SVE ARTIKLE KOJI SU UREDNO PRIPREMLJENI !"), ml_string(4094, "NAKNADNO DODAVANJE ARTIKALA U INVENTURU"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next
        ' Max(BrStavke) returns one row even for an empty document, holding NULL, which is mapped
        ' to 0 so numbering starts at 1. Example: with a max of 12 and three grid articles that
        ' have stock rows, the new items get 13, 14 and 15.
        dt = SelectResult("SELECT Max(BrStavke) as MaxRB from InventuraS where ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue), Nothing, True)
        If IsDBNull(dt.Rows(0).Item("MaxRB")) = False Then
            MaxIDStavke = dt.Rows(0).Item("MaxRB")
        Else
            MaxIDStavke = 0
        End If

        ' The connection is opened only after the checks pass, so the early Exit Sub above never
        ' leaves an open connection behind.
        cnDodatne.Open()
        Dim Cmd As New SqlCommand("", cnDodatne)
        Transakcije = cnDodatne.BeginTransaction()
        Cmd.Transaction = Transakcije

        Try
            For CurrIDStavke = 0 To dgvInvBrivovik.Rows.Count - 1
                ' The Zaliha lookup goes through SelectResult, not Cmd, so it is not part of this
                ' transaction. Only the first returned row is used.
                dt = SelectResult("Select * from Zaliha where MT=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboMT.SelectedValue, frmInventuraUnosUGO.cboMT.SelectedValue) & " and IDArtikla=" & dgvInvBrivovik.Rows(CurrIDStavke).Cells("IDArtikla").Value, Nothing, True)
                ' Articles with no Zaliha row for the cost center are skipped and use up no item
                ' number.
                If dt.Rows.Count > 0 Then
                    ' KolicinaPoslije and Marza are fixed at 0. KolicinaPrije takes the current
                    ' stock, and the margin and VAT amounts come from Zaliha.Marza and Zaliha.PDV.
                    kom = "INSERT INTO InventuraS  (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC) " & _
                           " VALUES (@ID, @BrStavke, @IDArtikla, @KolicinaPrije, 0, @NC, 0, @MarzaIznos, @PDVID, @PDVStopa, @PDVIznos, @Ambalaza, @MPC)"
                    Cmd.CommandText = kom
                    ' The same command is reused for every row, so the previous row's parameters
                    ' must be cleared before they are added again.
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@ID", IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue))
                    Cmd.Parameters.AddWithValue("@BrStavke", MaxIDStavke + 1)
                    Cmd.Parameters.AddWithValue("@IDArtikla", dt.Rows(0).Item("IDArtikla"))
                    Cmd.Parameters.AddWithValue("@KolicinaPrije", dt.Rows(0).Item("Zaliha"))
                    Cmd.Parameters.AddWithValue("@NC", dt.Rows(0).Item("NC"))
                    Cmd.Parameters.AddWithValue("@MarzaIznos", dt.Rows(0).Item("Marza"))
                    Cmd.Parameters.AddWithValue("@PDVID", dt.Rows(0).Item("PDVID"))
                    Cmd.Parameters.AddWithValue("@PDVStopa", dt.Rows(0).Item("PDVStopa"))
                    Cmd.Parameters.AddWithValue("@PDVIznos", dt.Rows(0).Item("PDV"))
                    Cmd.Parameters.AddWithValue("@Ambalaza", dt.Rows(0).Item("Ambalaza"))
                    Cmd.Parameters.AddWithValue("@MPC", dt.Rows(0).Item("MPC"))
                    Cmd.ExecuteNonQuery()
                    ' The counter advances only after a successful insert, which keeps the item
                    ' numbers gapless.
                    MaxIDStavke += 1
                End If
            Next


            ' All inserts are committed together. Any failed insert goes to the Catch block, which
            ' rolls them all back, so a partial set of items is never saved.
            Transakcije.Commit()
            cnDodatne.Close()

            ' The new items are stored with a counted quantity of 0, and the message tells the
            ' user to run the loading again for them.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4095, "Artikli kojih nije bilo na pripremi uredno dodani u inventuru !") + vbCrLf + ml_string(4096, "Pokrenite učitavanje za novounesene artikle"), ml_string(4097, "Naknadno dodavanje artikala u inventuru"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Transakcije.Rollback()
            cnDodatne.Close()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4098, "Greška !") + vbCrLf + ex.Message, ml_string(4099, "Naknadno dodavanje"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
