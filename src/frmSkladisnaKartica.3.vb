Imports DevExpress.XtraEditors
Partial Public Class frmSkladisnaKartica
    Inherits DevExpress.XtraEditors.XtraForm

    Dim myDataTableSkl As New DataTable


    Private Sub PostaviArtikl(ByVal ID As Long)
        Try


            ' Callers set nudIDArtikla.Value before calling, because both queries read the article
            ' ID from that control.
            Dim dt As DataTable = modSmartOffice.SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' When no article has that ID, Rows(0) throws and the Catch below shows the error
            ' message.
            lblNazivArtikla.Text = dt.Rows(0).Item("Naziv")

            Dim ok As Boolean = False

            'START
            Dim dtSveEANjeve As DataTable = modSmartOffice.SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dtSveEANjeve.Rows.Count > 0 Then
                For i As Integer = 0 To dtSveEANjeve.Rows.Count - 1 Step 1
                    ' The first row flagged GlavniEAN wins. Without a flagged row, the first
                    ' barcode row is used instead.
                    If dtSveEANjeve.Rows(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = dtSveEANjeve.Rows(i).Item("EAN")
                        ok = True
                        Exit For
                    Else
                        ok = False
                    End If
                Next i
                If Not ok Then
                    txtEAN.Text = dtSveEANjeve.Rows(0).Item("EAN")
                End If

                ' Focus only moves on when the article has at least one barcode.
                SendKeys.Send(ChrW(Keys.Tab))

            End If
            dtSveEANjeve = Nothing
            'END
            dt = Nothing
        Catch exc As Exception
            modSmartOffice.Poruka(ml_string(3334, "GREŠKA - ") & exc.Message)
        End Try
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' Selecting the whole text on focus lets a new scan or typed barcode replace the old one.
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' The grid and name are cleared before the lookup, so a failed lookup leaves nothing
            ' from the previous article on screen.
            DataGridView1.DataSource = Nothing '25.07.2012.
            lblNazivArtikla.Text = "" '25.07.2012.

            If txtEAN.Text <> "" Then
                Try
                    ' Apostrophes are doubled so that a barcode containing one stays inside the
                    ' SQL string literal.
                    Dim dt As DataTable = modSmartOffice.SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        modSmartOffice.Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                    Else
                        ' When the same barcode is stored more than once, the first returned row
                        ' decides the article.
                        nudIDArtikla.Value = dt.Rows(0).Item("IDArtikla")
                        PostaviArtikl(nudIDArtikla.Value)
                    End If
                Catch exc As Exception
                    modSmartOffice.Poruka(ml_string(3334, "GREŠKA - ") & exc.Message)
                End Try

            Else
                'Pozovi pomoc!
                frmFindPLU.nud0.Value = 2
                frmFindPLU.nud1.Value = 9
                frmFindPLU.nud2.Value = 3
                frmFindPLU.nud3.Value = 93

                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999


                ' An empty barcode plus Enter opens the search dialog instead of doing a lookup.
                nudIDArtikla.Value = frmFindPLU.FindPLU(2,
                                                        9,
                                                        3,
                                                        0,
                                                        96,
                                                        93,
                                                        999,
                                                        0,
                                                        False,
                                                        999,
                                                        Nothing)

                ' A Decimal compared with Nothing is compared with 0, so a dialog result of 0 ends
                ' here without loading an article.
                If nudIDArtikla.Value = Nothing Then
                    Exit Sub
                End If

                PostaviArtikl(nudIDArtikla.Value)

            End If
        End If
    End Sub
    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub
    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, just as Tab does.
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub
    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            ' Errors from the busy indicator are swallowed so they cannot stop the printing.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim obSkladisnaKarticaFIN As rptSkladisnaKartica
            Dim obSkladisnaKarticaFIN2 As rptSkladisnaKartica2


            'Za kolone neto cijena i vrijednost stavu settings 1 ili 0
            If GetSetting("Bratenex", "OM", "FinStanjeNaSklKartici", "0") = "0" Then

                obSkladisnaKarticaFIN = New rptSkladisnaKartica

                ' The report prints whatever rows myDataTableSkl holds at this moment. Nothing in
                ' this handler reloads it.
                obSkladisnaKarticaFIN.SetDataSource(myDataTableSkl)
                frmCR.CrystalReportViewer1.ReportSource = obSkladisnaKarticaFIN
                ' Parameter names must match each report's own definitions. The two reports
                ' differ, for example mDok/mBr here against mDokument/mBroj below.
                obSkladisnaKarticaFIN.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                obSkladisnaKarticaFIN.SetParameterValue("mDatum", ml_string(445, "Datum"))
                obSkladisnaKarticaFIN.SetParameterValue("mDok", ml_string(1484, "Dokument"))
                obSkladisnaKarticaFIN.SetParameterValue("mBr", ml_string(443, "Broj"))
                obSkladisnaKarticaFIN.SetParameterValue("mUlaz", ml_string(2707, "Ulaz"))
                obSkladisnaKarticaFIN.SetParameterValue("mIzlaz", ml_string(2708, "Izlaz"))
                obSkladisnaKarticaFIN.SetParameterValue("mNC", ml_string(117, "NC"))
                obSkladisnaKarticaFIN.SetParameterValue("mMPC", ml_string(118, "MPC"))
                obSkladisnaKarticaFIN.SetParameterValue("mSaldo", ml_string(1141, "Saldo"))
                obSkladisnaKarticaFIN.SetParameterValue("mUkupnoUlazi", ml_string(6797, "Ukupno ulazi (bez inventure:)"))

                obSkladisnaKarticaFIN.SetParameterValue("mUkupnoIzlazi", ml_string(6798, "Ukupno izlazi (bez inventure:)"))
                obSkladisnaKarticaFIN.SetParameterValue("NaslovDokumenta", ml_string(6799, "SKLADIŠNA KARTICA ARTIKLA"))

                obSkladisnaKarticaFIN.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                obSkladisnaKarticaFIN.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                obSkladisnaKarticaFIN.SetParameterValue("Tel", mTelefon)
                obSkladisnaKarticaFIN.SetParameterValue("Fax", mFax)
                obSkladisnaKarticaFIN.SetParameterValue("Ziro", mZiro)
                obSkladisnaKarticaFIN.SetParameterValue("MB", mOIB)
                obSkladisnaKarticaFIN.SetParameterValue("mTel", ml_string(89, "Telefon:"))

                obSkladisnaKarticaFIN.SetParameterValue("mFax", ml_string(23, "Fax:"))
                obSkladisnaKarticaFIN.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                obSkladisnaKarticaFIN.SetParameterValue("mMB", ml_string(15, "OIB:"))
                obSkladisnaKarticaFIN.SetParameterValue("MT", cboMT.Text)
                obSkladisnaKarticaFIN.SetParameterValue("NazivArtikla", lblNazivArtikla.Text)
                ' The footer reads " SmartOffice Ver:" followed by Major.Minor.Build (revision
                ' left out), computer name, user name and the current time as dd.MM.yyyy HH:mm:ss.
                obSkladisnaKarticaFIN.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            Else
                obSkladisnaKarticaFIN2 = New rptSkladisnaKartica2
                obSkladisnaKarticaFIN2.SetDataSource(myDataTableSkl)
                frmCR.CrystalReportViewer1.ReportSource = obSkladisnaKarticaFIN2
                obSkladisnaKarticaFIN2.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                obSkladisnaKarticaFIN2.SetParameterValue("mDatum", ml_string(445, "Datum"))
                obSkladisnaKarticaFIN2.SetParameterValue("mDokument", ml_string(1484, "Dokument"))
                obSkladisnaKarticaFIN2.SetParameterValue("mBroj", ml_string(443, "Broj"))
                obSkladisnaKarticaFIN2.SetParameterValue("mUlaz", ml_string(2707, "Ulaz"))
                obSkladisnaKarticaFIN2.SetParameterValue("mIzlaz", ml_string(2708, "Izlaz"))
                obSkladisnaKarticaFIN2.SetParameterValue("mNC", ml_string(117, "NC"))
                obSkladisnaKarticaFIN2.SetParameterValue("mMPC", ml_string(118, "MPC"))
                obSkladisnaKarticaFIN2.SetParameterValue("mSaldo", ml_string(1141, "Saldo"))
                obSkladisnaKarticaFIN2.SetParameterValue("mNV", ml_string(2709, "NV"))
                obSkladisnaKarticaFIN2.SetParameterValue("mUkupnoUlazi", ml_string(6797, "Ukupno ulazi (bez inventure:)"))
                obSkladisnaKarticaFIN2.SetParameterValue("mUkupnoIzlazi", ml_string(6798, "Ukupno izlazi (bez inventure:)"))
                obSkladisnaKarticaFIN2.SetParameterValue("NaslovDokumenta", ml_string(6799, "SKLADIŠNA KARTICA ARTIKLA"))
                obSkladisnaKarticaFIN2.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                obSkladisnaKarticaFIN2.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                obSkladisnaKarticaFIN2.SetParameterValue("Tel", mTelefon)
                obSkladisnaKarticaFIN2.SetParameterValue("Fax", mFax)
                obSkladisnaKarticaFIN2.SetParameterValue("Ziro", mZiro)
                obSkladisnaKarticaFIN2.SetParameterValue("MB", mOIB)
                obSkladisnaKarticaFIN2.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                obSkladisnaKarticaFIN2.SetParameterValue("mFax", ml_string(23, "Fax:"))
                obSkladisnaKarticaFIN2.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                obSkladisnaKarticaFIN2.SetParameterValue("mMB", ml_string(15, "OIB:"))
                obSkladisnaKarticaFIN2.SetParameterValue("MT", cboMT.Text)
                obSkladisnaKarticaFIN2.SetParameterValue("NazivArtikla", lblNazivArtikla.Text)
                obSkladisnaKarticaFIN2.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            End If

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch exc As Exception
            ' The True form of the call is made only when building or showing the report fails.
            poruka_radim(True, "", "")
        End Try

    End Sub
    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
    End Sub
    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub
    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
    End Sub
    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        ' Once any column header is clicked, the saldo note becomes visible and nothing here hides
        ' it again.
        lblNapomenaSaldo.Visible = True
    End Sub
    Private Sub chkZbirniPrikaz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZbirniPrikaz.CheckedChanged
        ' Toggling the summary view reruns the display immediately.
        btnPrikazi_Click(sender, e)
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' This replaces the DevExpress localizer for the whole application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub nudMPC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC.ValueChanged

    End Sub

    Private Sub btnPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPS.Click
        ' Cancelling the dialog returns an empty string, which fails IsNumeric and exits.
        Dim PS As String = InputBox("Početno stanje ?", "Promjena početnog stanja")

        ' IsNumeric follows the current culture, so a comma decimal such as "12,5" passes the
        ' check.
        If Not IsNumeric(PS) Then
            Exit Sub
        Else
            Dim vpcNovo As String = ""

            ' The comma is turned into a dot for the SQL literal, for example "12,5" becomes 12.5.
            ' The before and after quantities both get the same value. Only the row with this
            ' fixed id and the current article is touched.
            vpcNovo = ("update Inventuras set kolicinaprije=" & Replace(PS, ",", ".") & ", kolicinaposlije= " & Replace(PS, ",", ".") & " where id=11700000000000 and idartikla=" & nudIDArtikla.Value)


            ' The command runs on the shared myConnection, which must already be open.
            Dim cmd As New SqlClient.SqlCommand(vpcNovo, myConnection)
            cmd.ExecuteNonQuery()

            ' "OK" is shown no matter how many rows the update matched.
            moj_msgbox("OK", "Ispravak PS", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        End If

    End Sub


End Class
