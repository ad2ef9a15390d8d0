' Shows warehouse stock for a chosen cost centre as of the end of a chosen day, prints it as a
' Crystal report, and lets one administrator account turn that stock into a return document. Both
' the show and the return buttons fill two SQL Server temporary tables from stored procedures:
' latest calculation prices go into #Temp and day-end balances into #Temp1. The code then joins
' them into the grid and drops them. The grid's DataTable is the shared state, since printing
' binds to it and the return writer reads its rows. The load handler must run first because it
' fills the cost-centre and department lists that supply the query values.
Imports System.Data.SqlClient
Imports System.Drawing.Color

Public Class frmStanjeZalihaTRG

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(sender As Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    Private Sub btnPrikazi_Click(sender As Object, e As System.EventArgs) Handles btnPrikazi.Click
        Dim i As Integer
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        ' Totals are zeroed before anything can fail, so a failed run leaves zeros rather than the
        ' previous run's figures.
        nudKolicina.Value = 0
        nudNV.Value = 0
        nudMPV.Value = 0

        Dim tOdjel As String = ""
        Dim tSortiranje As String = ""
        Dim sSQL As String

        ' The "all departments" entry has ID -1, so it adds no department filter.
        If cboOdjeli.SelectedValue > 0 Then
            ' The unchecked query already has a WHERE clause (Saldo <> 0), so the filter must join
            ' it with And; the checked query has none, so it starts one. For department 3
            ' unchecked, the text becomes " And #Temp.Odjel = 3".
            If chkPrikazujStanjeNula.Checked = False Then
                tOdjel = " And #Temp.Odjel = " & cboOdjeli.SelectedValue
            Else
                tOdjel = " where #Temp.Odjel = " & cboOdjeli.SelectedValue
            End If
        End If
        If rbSortOdjel.Checked Then
            tSortiranje = " order by Odjel "
        ElseIf rbSortPice_Hrana.Checked Then
            ' The jump skips every sort assignment, leaving tSortiranje empty, so no ORDER BY is
            ' sent for this option.
            GoTo slj
        Else
            tSortiranje = " order by Naziv"
        End If

slj:
        poruka_radim(False, "", "")
        Try

        ' Formatting the date with a fixed 23:59:59 uses the end of the chosen day whatever time
        ' the picker holds.
        sSQL = "CREATE TABLE #Temp ( IDArtikla bigint,  Sifra nvarchar(80), EAN nvarchar(80), naziv nvarchar(50), odjel int, NC decimal (18,3) , MPC decimal (18,3), Vrsta int ) INSERT INTO #Temp EXEC dbo.ZadnjeKalkulacijeTRGNew " & cboMT.SelectedValue & ", '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'"
        myCommand.CommandText = sSQL
        ' Local temporary tables live only for the session that created them. The later SELECT can
        ' see #Temp and #Temp1 only if it runs on the same connection session.
        myCommand.ExecuteNonQuery()

        sSQL = "CREATE TABLE #Temp1 ( IDArtikla bigint,  Saldo decimal(18,3), NC decimal(18,5), UkUlaz decimal(18,3),  UkIzlaz decimal(18,3), id_inv_U bigint, datum_inv_U datetime,  id_inv_T bigint, datum_inv_T datetime,  NazivArtikla nvarchar(200),  Vrsta int,ProsUlNC decimal(18,5)) " &
               "INSERT INTO #Temp1 (IDArtikla, Saldo,NC,UkUlaz,UkIzlaz,id_inv_U,datum_inv_U,id_inv_T,datum_inv_T,NazivArtikla,Vrsta,ProsUlNC) " &
               "EXEC dbo.StanjeNaDanNew " & cboMT.SelectedValue & ", '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "','T',0,0," & mStanjeArtikala
        myCommand.CommandText = sSQL
        myCommand.ExecuteNonQuery()


        ' The right join keeps every priced article from #Temp. With zero stock hidden, "Saldo <>
        ' 0" also drops articles with no #Temp1 row, because their NULL Saldo makes the test
        ' unknown. With zero stock shown, those articles appear with NULL Saldo, NV and MPV.
        If chkPrikazujStanjeNula.Checked = False Then
            sSQL = "SELECT #Temp.IDArtikla, #Temp.Odjel, #Temp.Sifra, #Temp.EAN, #Temp.naziv, #Temp1.Saldo, #Temp1.NC, #Temp.MPC, #Temp1.NC * #Temp1.Saldo as NV, #Temp.MPC * #Temp1.Saldo as MPV FROM #Temp1 right JOIN #Temp on #Temp1.IDArtikla=#Temp.IDArtikla where #Temp1.Saldo <> 0 " & tOdjel & tSortiranje
        Else
            sSQL = "SELECT #Temp.IDArtikla, #Temp.Odjel, #Temp.Sifra, #Temp.EAN, #Temp.naziv, #Temp1.Saldo, #Temp1.NC, #Temp.MPC, #Temp1.NC * #Temp1.Saldo as NV, #Temp.MPC * #Temp1.Saldo as MPV FROM #Temp1 right JOIN #Temp on #Temp1.IDArtikla=#Temp.IDArtikla " & tOdjel & tSortiranje
        End If

        DataGridView1.DataSource = SelectResult(sSQL, Nothing, True)

        myCommand.CommandText = "DROP TABLE #Temp"
        myCommand.ExecuteNonQuery()

        myCommand.CommandText = "DROP TABLE #Temp1"
        myCommand.ExecuteNonQuery()

        ' Each total treats a DBNull cell as 0, so rows without a balance add nothing.
        For i = 0 To DataGridView1.RowCount - 1
            nudKolicina.Value += IIf(IsDBNull(DataGridView1.Rows(i).Cells("Kolicina").Value), 0, DataGridView1.Rows(i).Cells("Kolicina").Value)
            nudNV.Value += IIf(IsDBNull(DataGridView1.Rows(i).Cells("UkNC").Value), 0, DataGridView1.Rows(i).Cells("UkNC").Value)
            nudMPV.Value += IIf(IsDBNull(DataGridView1.Rows(i).Cells("UkMPC").Value), 0, DataGridView1.Rows(i).Cells("UkMPC").Value)
        Next

        Finally
            poruka_radim(True, "", "")
            ' This runs after both success and failure. On success the tables are already gone and
            ' the IF OBJECT_ID checks skip the drops; after an error midway it removes whichever
            ' table still exists, so the next click can CREATE them again.
            myCommand.CommandText = "IF OBJECT_ID('tempdb..#Temp') IS NOT NULL DROP TABLE #Temp; IF OBJECT_ID('tempdb..#Temp1') IS NOT NULL DROP TABLE #Temp1"
            myCommand.ExecuteNonQuery()
        End Try

    End Sub
    Private Sub frmStanjeZalihaTRG_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim dtMT As DataTable

        'MT
        dtMT = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DataSource = dtMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The saved default cost centre comes from the user's settings store; with nothing saved,
        ' "0" is used.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        'Datumi
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, DateTime.DaysInMonth(Date.Now.Year, Date.Now.Month)) & " 23:59:59"

        'odjeli
        cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"

        ' The list is empty only when no departments exist, because the "all" row depends on there
        ' being at least one.
        If cboOdjeli.Items.Count > 0 Then
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True
        Else
            XtraMessageBox.Show("Unesite odjele!", "Pregled realizacije robno", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOdjeli.Enabled = False
        End If

        cboIdentifikatori.DataSource = SelectResult("Select IDGrupe,NazivGrupe from IdentifikatoriGrupe UNION SELECT -1 as IDGrupe, 'SVI IDENTIFIKATORI' as NazivGrupe from IdentifikatoriGrupe order by IDGrupe", Nothing, True)
        cboIdentifikatori.DisplayMember = "NazivGrupe"
        cboIdentifikatori.ValueMember = "IDGrupe"
        If cboIdentifikatori.Items.Count > 0 Then
            cboIdentifikatori.SelectedValue = -1
            cboIdentifikatori.Enabled = True
        Else
            cboIdentifikatori.Enabled = False
        End If

        ' The return button is shown only when the user name, the fixed user ID and the admin flag
        ' all match.
        If gUserName = "Administrator" And gUserID = 99999999 And gAdmin = True Then
            btnKreirajPovrat.Visible = True
        Else
            btnKreirajPovrat.Visible = False
        End If
    End Sub
    Private Sub btnIspis_Click(sender As Object, e As System.EventArgs) Handles btnIspis.Click
        ' Shows the busy indicator and lets the UI repaint before the report is built; any failure
        ' here is ignored so printing still proceeds.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception
        End Try

        Try
            Dim cRpt As New rptStanjeSkladistaTRG
            ' The report binds to whatever the last show or return run left in the grid; before
            ' any run the source is empty.
            cRpt.SetDataSource(DataGridView1.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = cRpt
            cRpt.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            cRpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            cRpt.SetParameterValue("mOdjel", ml_string(77, "Odjel:"))
            cRpt.SetParameterValue("mSifra", ml_string(1475, "Šifra"))
            cRpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            cRpt.SetParameterValue("mSaldo", ml_string(1141, "Saldo"))
            cRpt.SetParameterValue("mNC", ml_string(117, "NC"))
            cRpt.SetParameterValue("mMPC", ml_string(118, "MPC"))
            cRpt.SetParameterValue("mNabVrijednost", ml_string(2315, "Nabavna vrijednost"))
            cRpt.SetParameterValue("mMPvrijednost", ml_string(2316, "Maloprodajna vrijednost"))
            cRpt.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))
            cRpt.SetParameterValue("NaslovDokumenta", ml_string(6817, "STANJE SKLADIŠTA NA DAN"))
            cRpt.SetParameterValue("MT", cboMT.Text)
            cRpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            cRpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            cRpt.SetParameterValue("Tel", mTelefon)
            cRpt.SetParameterValue("Fax", mFax)
            cRpt.SetParameterValue("Ziro", mZiro)
            cRpt.SetParameterValue("MB", mOIB)
            cRpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            cRpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            cRpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            cRpt.SetParameterValue("mMB", ml_string(15, "OIB:"))

            cRpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            ' MT was already set above with the same value, so this second call changes nothing.
            cRpt.SetParameterValue("MT", cboMT.Text)
            cRpt.SetParameterValue("Odjel", cboOdjeli.Text)
            cRpt.SetParameterValue("DatumDo", dtpDatumDo.Value)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub btnKreirajPovrat_Click(sender As Object, e As System.EventArgs) Handles btnKreirajPovrat.Click

        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?") & vbNewLine & vbNewLine & ml_string(5713, "KREIRANJE POVRATA PO STANJU SKLADIŠTA"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Refuses to build a return without a specific cost centre, since the return header is
        ' stored per cost centre.
        If cboMT.SelectedValue = -1 Then
            XtraMessageBox.Show(ml_string(5194, "ODABERITE MJESTO TROŠKA!"), ml_string(5713, "KREIRANJE POVRATA PO STANJU SKLADIŠTA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Forces "all departments" so the department choice does not narrow what is returned. The
        ' query below uses no department filter anyway.
        cboOdjeli.SelectedValue = -1

        Dim myCommand As New SqlCommand("", myConnection)
        Dim sSQL As String

        poruka_radim(False, "", "")
        Try


        sSQL = "CREATE TABLE #Temp ( IDArtikla bigint,  Sifra nvarchar(80), EAN nvarchar(80), naziv nvarchar(50), odjel int, NC decimal (18,3) , MPC decimal (18,3), Vrsta int ) INSERT INTO #Temp EXEC dbo.ZadnjeKalkulacijeTRGNew " & cboMT.SelectedValue & ", '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'"
        myCommand.CommandText = sSQL
        myCommand.ExecuteNonQuery()

        sSQL = "CREATE TABLE #Temp1 ( IDArtikla bigint,  Saldo decimal(18,3), NC decimal(18,5), UkUlaz decimal(18,3),  UkIzlaz decimal(18,3), id_inv_U bigint, datum_inv_U datetime,  id_inv_T bigint, datum_inv_T datetime,  NazivArtikla nvarchar(200),  Vrsta int,ProsUlNC decimal(18,5)) " &
               "INSERT INTO #Temp1 (IDArtikla, Saldo,NC,UkUlaz,UkIzlaz,id_inv_U,datum_inv_U,id_inv_T,datum_inv_T,NazivArtikla,Vrsta,ProsUlNC) " &
               "EXEC dbo.StanjeNaDanNew " & cboMT.SelectedValue & ", '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "','T',0,0," & mStanjeArtikala
        myCommand.CommandText = sSQL
        myCommand.ExecuteNonQuery()

        ' Unlike the display query, this one costs stock at the last calculation price (#Temp.NC)
        ' rather than the balance price. It keeps only non-zero balances and orders rows by
        ' article ID, which becomes the item numbering order.
        sSQL = "SELECT #Temp.IDArtikla, #Temp.Odjel, #Temp.Sifra, #Temp.EAN, #Temp.naziv, #Temp1.Saldo, #Temp.NC, #Temp.MPC, #Temp.NC * #Temp1.Saldo as NV, #Temp.MPC * #Temp1.Saldo as MPV FROM #Temp1 right JOIN #Temp on #Temp1.IDArtikla=#Temp.IDArtikla where #Temp1.Saldo <> 0 order by #Temp.IDArtikla"
        DataGridView1.DataSource = SelectResult(sSQL, Nothing, True)

        myCommand.CommandText = "DROP TABLE #Temp"
        myCommand.ExecuteNonQuery()

        myCommand.CommandText = "DROP TABLE #Temp1"
        myCommand.ExecuteNonQuery()

        Finally
            poruka_radim(True, "", "")
            myCommand.CommandText = "IF OBJECT_ID('tempdb..#Temp') IS NOT NULL DROP TABLE #Temp; IF OBJECT_ID('tempdb..#Temp1') IS NOT NULL DROP TABLE #Temp1"
            myCommand.ExecuteNonQuery()
        End Try

        Dim Partner As Long = 0

        ' A result of 0 means no partner was chosen, and the method stops before anything is
        ' written.
        Partner = frmFindKupac.FindPartner(cboMT.SelectedValue, False, True, False, True)
        If Partner = 0 Then
            Poruka(ml_string(5195, "ODABERITE PARTNERA !"))
            Application.DoEvents()
            Exit Sub
        End If


        ' Failure comes back only as False, so the message here is the only feedback the user
        ' gets.
        If Not (KonsignacijskiPovrat(Partner)) Then
            XtraMessageBox.Show(ml_string(5714, "POVRAT PO STANJU SKLADIŠTA NIJE USPJEŠNO KREIRAN."), ml_string(5715, "ODJAVA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            XtraMessageBox.Show(ml_string(5716, "POVRAT PO STANJU SKLADIŠTA USPJEŠNO KREIRANA."), ml_string(5715, "ODJAVA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    Private Function KonsignacijskiPovrat(ByVal Partner As Long) As Boolean
        ' An empty grid means there is nothing to return, so no header is written.
        If DataGridView1.RowCount = 0 Then
            Poruka(ml_string(5717, "NEMA ARTIKALA ZA ODJAVU"))
            Application.DoEvents()
            Return False
        End If

        Dim sSQL As String = ""
        Dim myTransaction As SqlTransaction = Nothing
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        Dim Temp As DataTable = Nothing

        Dim myIDGlave As Long = 0
        Dim BrojPovrata As Long = 0
        Try

            ' The next number is one past the highest return of type 'K' for this cost centre and
            ' year. With a maximum of 41 the new return gets 42. With no returns yet, MAX yields
            ' NULL and numbering starts at 1. This read runs before the transaction begins.
            Temp = SelectResult("Select Max(BrojPovrata) as Br from PovratG where VrstaSkladista='K' and MT=" & cboMT.SelectedValue & " And Godina = " & dtpDatumDo.Value.Year, Nothing, True)

            If IsDBNull(Temp.Rows(0).Item("Br")) Then
                BrojPovrata = 1
            Else
                BrojPovrata = Temp.Rows(0).Item("Br") + 1
            End If


            ' Header and items share one transaction, so an error on any item rolls back the
            ' header too.
            myTransaction = myConnection.BeginTransaction
            myCommand.Transaction = myTransaction

            ' Both the return date and the period bounds use 23:59:57 on the chosen day. The
            ' trailing SELECT on SCOPE_IDENTITY returns the new header's ID as the first column,
            ' which ExecuteScalar reads.
            sSQL = "INSERT INTO PovratG (MT, Godina, BrojPovrata, Datum, PartnerID, Napomena, Zakljuceno, " &
                    "Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno, OdjavaProdaje, PeriodOdjaveProdajeOd, PeriodOdjaveProdajeDo) " &
                    " VALUES (" & cboMT.SelectedValue & "," & dtpDatumDo.Value.Year & "," & BrojPovrata & ",'" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:57") & "'," &
                    Partner & ",@Napomena,0,0,'K',@UserOrg,'" &
                    Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0,1,'" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:57") & "','" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:57") & "'); " &
                    "SELECT ID, MT, Godina, BrojPovrata, Datum, PartnerID, Napomena, Zakljuceno, Storno, VrstaSkladista, " &
                    "UserOrg, DatumOrg, UserLast, DatumLast, UserZaklj, DatumZaklj, UserStorno, DatumStorno, ExportZaklj, " &
                    "ExportStorno, Z, OdjavaProdaje, PeriodOdjaveProdajeOd, PeriodOdjaveProdajeDo FROM PovratG WHERE (ID = SCOPE_IDENTITY())"

            myCommand.CommandText = sSQL
            ' Free text such as the note and the user name goes in as parameters rather than being
            ' pasted into the SQL.
            myCommand.Parameters.AddWithValue("@Napomena", cboMT.Text & vbNewLine & "Odjava po stanju skladišta: " & BrojPovrata & "/" & dtpDatumDo.Value.Year & vbNewLine & "Zaključno s datumom: " & Format(dtpDatumDo.Value, "dd.MM.yyyy"))
            myCommand.Parameters.AddWithValue("@UserOrg", "" & My.User.Name)
            myIDGlave = myCommand.ExecuteScalar


            Dim i As Integer

            ' Item numbers start at 1 and follow grid order.
            For i = 0 To DataGridView1.RowCount - 1
                ' Decimal values are turned into text and any comma is swapped for a dot so SQL
                ' parses them as numbers; for example 12,5 becomes 12.5. Margin fields and
                ' packaging are written as 0. The tax amount is derived from the article's rate
                ' and its MPV, and the MPV row total goes into the MPC column.
                sSQL = "INSERT INTO PovratS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, PDVID, PDVStopa, " &
                        "PDVIznos, Ambalaza, MPC, EAN, KolicinaNesukladno) VALUES (" & myIDGlave & "," & i + 1 & "," & DataGridView1.Rows(i).Cells("IDArtikla").Value & "," &
                        Replace(DataGridView1.Rows(i).Cells("Kolicina").Value, ",", ".") & "," & Replace(DataGridView1.Rows(i).Cells("NC").Value, ",", ".") & ",0,0," &
                        PDVID(DataGridView1.Rows(i).Cells("IDArtikla").Value, False) & "," & Replace(PDVStopa(PDVID(DataGridView1.Rows(i).Cells("IDArtikla").Value, False)), ",", ".") & "," &
                        Replace(IznosPoreza(PDVStopa(PDVID(DataGridView1.Rows(i).Cells("IDArtikla").Value, False)), DataGridView1.Rows(i).Cells("MPV").Value), ",", ".") & "," & "0," & Replace(DataGridView1.Rows(i).Cells("MPV").Value, ",", ".") & ",@EAN,0)"
                myCommand.CommandText = sSQL
                ' The command still holds @Napomena and @UserOrg from the header, and every pass
                ' adds @EAN again. Clearing first keeps exactly one @EAN for each insert.
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@EAN", "" & DataGridView1.Rows(i).Cells("EAN").Value)
                myCommand.ExecuteNonQuery()

            Next

            myTransaction.Commit()
            KonsignacijskiPovrat = True

        Catch ex As Exception
            ' An error before BeginTransaction, such as in the numbering query, leaves
            ' myTransaction as Nothing, so there is nothing to roll back.
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            KonsignacijskiPovrat = False
        End Try
    End Function


End Class
