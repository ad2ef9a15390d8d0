' Edits the ingredient lists ("normatives") of an article for cost centre -1: the user picks a
' produced or sold article by EAN or search dialog, and DajNorm loads its rows into dgvNorm.
' Ingredients are entered through txtEANSast, nudNetto and nudBrutto, and Enter in nudBrutto saves
' them. xIdNormG holds the NormG header id of the current article and kind, P or U according to
' chkProizvodniNorm, and must be refreshed through DajIdNormG whenever the article changes, before
' any save or copy. xIdNormS marks the grid row being edited. Other buttons calculate cost and
' margin into dgvKalkNorm, copy another article's normative scaled by a coefficient, and build
' Crystal reports in frmCR.
Imports DevExpress.XtraEditors

Public Class frmNormativi
#Region " - VARIJABLE - "
    ''' <summary>
    ''' NormG id of the current article's normative. 0 means no header has been found yet, which
    ''' makes nudBrutto_KeyDown create one and btnKopiraj insert a new NormG row. It is reassigned
    ''' every time an article is picked.
    ''' </summary>
    Private xIdNormG As Integer = 0
    ''' <summary>
    ''' Id of the ingredient row loaded from dgvNorm and passed to AzurirajNormS. Only dgvNorm_Click
    ''' sets it to a row id, and nudBrutto_KeyDown puts it back to 0 after each save.
    ''' </summary>
    Private xIdNormS As Integer = 0
#End Region

#Region " - BUTTONI - "
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a per-ingredient cost table for the selected cost centre and totals it. It then reads
    ''' the article's tax rates and price, splits the tax out of the price, and fills the summary
    ''' fields, including the margin.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            ' With no ingredients the calculation grid is cleared, but the summary fields keep
            ' their earlier values.
            If dgvNorm.RowCount = 0 Then
                dgvKalkNorm.DataSource = Nothing
                Exit Sub
            End If
            poruka_radim(False, "", "")
            Dim xIDArtikla As Int64 = 0
            'Define decimal variables
            Dim nc_mtc, nc_pr, nc_norm, nc_norm_bto, pdv, pp, yPDV, yPP As Decimal
            Dim xPorez, xPP As Integer
            'Define the DataTable object as tblData
            Dim tblData As New DataTable()
            'Create a column for the table
            Dim lId As New DataColumn("IDSastojka", GetType(System.Int64))
            Dim lNCJmj As New DataColumn("NCJmj", GetType(System.Decimal))
            Dim lNCNormativ As New DataColumn("NCNormativ", GetType(System.Decimal))
            Dim lNCNormativBruto As New DataColumn("NCNormativBruto", GetType(System.Decimal))
            'Add a column to the table 
            tblData.Columns.Add(lId)
            tblData.Columns.Add(lNCJmj)
            tblData.Columns.Add(lNCNormativ)
            tblData.Columns.Add(lNCNormativBruto)

            ' NCPLU_Sas gets the cost centre, the current time as text and the article id. Each
            ' returned row gives a unit cost and net and gross quantities. For example, unit cost
            ' 2.00, net 0.25 and gross 0.30 give NCNormativ 0.50 and NCNormativBruto 0.60.
            Dim pomDT As DataTable = NCPLU_Sas(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), nudIDArtiklaProizv.Value)
            If Not IsNothing(pomDT) Then
                For i As Integer = 0 To pomDT.Rows.Count - 1
                    Dim dtrow As DataRow = tblData.NewRow
                    'assign values to the row
                    dtrow.Item("IDSastojka") = pomDT.Rows(i)("idsastojka")
                    dtrow.Item("NCJmj") = pomDT.Rows(i)("nc_sastojka")
                    dtrow.Item("NCNormativ") = pomDT.Rows(i)("nc_sastojka") * pomDT.Rows(i)("normativ")
                    dtrow.Item("NCNormativBruto") = pomDT.Rows(i)("nc_sastojka") * pomDT.Rows(i)("normativ_bto")
                    tblData.Rows.Add(dtrow)  'add the row 
                Next i
                dgvKalkNorm.DataSource = tblData
            End If
            pomDT = Nothing
            ' When there are no cost rows, the busy indicator is turned off and nothing below
            ' runs.
            If dgvKalkNorm.RowCount = 0 Then
                poruka_radim(True, "", "")
                Exit Sub
            End If
            nc_norm = 0.0 : nc_norm_bto = 0.0 : xPorez = 0 : xPP = 0 : pdv = 0.0 : pp = 0.0 : yPDV = 0.0 : yPP = 0.0 : nc_pr = 0.0

            ' The totals are summed from the grid cells, so they follow whatever dgvKalkNorm is
            ' bound to at this point.
            For i As Integer = 0 To dgvKalkNorm.RowCount - 1
                nc_norm += dgvKalkNorm.Rows(i).Cells("NCNormativ").Value
                nc_norm_bto += dgvKalkNorm.Rows(i).Cells("NCNormativBruto").Value
            Next

            ' Rows(0) requires the Artikli row and the PoreziPDV row to exist, and a missing one
            ' ends in the Catch. A missing MTPP or Cjenik row instead gives a PP rate of 0 or a
            ' price of 0.
            pomDT = SelectResult("Select * from Artikli where ID=" & nudIDArtiklaProizv.Value, Nothing, True)
            xPorez = pomDT.Rows(0).Item("Porez")
            xPP = pomDT.Rows(0).Item("PP")
            pomDT = Nothing
            pomDT = SelectResult("Select * from PoreziPDV where ID=" & xPorez, Nothing, True)
            pdv = pomDT.Rows(0).Item("Stopa")
            pomDT = Nothing
            pomDT = SelectResult("Select * from MTPP where PPID=" & xPP & " and MT=" & cboMT.SelectedValue, Nothing, True)
            If pomDT.Rows.Count = 0 Then
                pp = 0.0
            Else
                pp = pomDT.Rows(0).Item("Stopa")
            End If
            pomDT = Nothing
            pomDT = SelectResult("Select * from Cjenik where MT=" & cboMT.SelectedValue & " and IDArtikla=" & nudIDArtiklaProizv.Value, Nothing, True)
            If pomDT.Rows.Count = 0 Then
                nc_mtc = 0.0
            Else
                nc_mtc = pomDT.Rows(0).Item("MPC1")
            End If
            pomDT = Nothing
            'MPC1 = 100 X (PDV + PP) X NC_MTC / [(100+PDV+PP) X 100] = 5,20 Kn
            Dim MPC1 As Decimal = ((100 * (pdv + pp)) / (100 + pdv + pp)) / 100 * nc_mtc  ' 100 * ((PDV + PP) * NC_MTC/(100+PDV+PP) ) /100
            'PDV = MPC1 / [(PDV + PP) X PDV] = 0,12 Kn
            If ((pdv + pp) * pdv) = 0 Then
                yPDV = 0.0
            Else
                yPDV = (MPC1 / (pdv + pp)) * pdv
            End If

            'PP = MPC1 / [(PDV + PP) X PP] = 0,13 Kn
            If ((pdv + pp) * pp) = 0 Then
                yPP = 0.0
            Else
                yPP = (MPC1 / (pdv + pp)) * pp
            End If

            ' The price without either tax, 12.80 − 2.80 = 10.00 in the example.
            nc_pr = nc_mtc - MPC1

            'Marza = (PROD_cij - PDV - PP - NC_TC)/ NC_TC x 100 = (5,20 - 0,13 - 0,12  - 1,5)/1,5 x 100 = 133,33 %
            nudUkupnoNCNeto.Value = nc_norm
            nudUkupnoNCBruto.Value = nc_norm_bto
            nudProdajna.Value = nc_mtc
            nudPDV.Value = yPDV
            nudPP.Value = yPP
            ' Margin over net cost. With a net cost of 4.00: (12.80 − 2.50 − 0.30 − 4.00)/4.00 ×
            ' 100 = 150%. A zero cost or zero price gives 0 instead of a division by zero.
            If nudUkupnoNCNeto.Value = 0 Or nudProdajna.Value = 0 Then
                nudMarzaP.Value = 0.0
            Else
                nudMarzaP.Value = (nudProdajna.Value - nudPDV.Value - nudPP.Value - nudUkupnoNCNeto.Value) / nudUkupnoNCNeto.Value * 100
            End If

            poruka_radim(True, "", "")
        Catch ex As Exception
            ' Any failure, such as a missing tax row, hides the busy indicator and shows only a
            ' generic message.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4679, "GREŠKA PRI PRIKAZU KALKULACIJE"), MLString.ml_string(4680, "NORMATIVI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies another article's ingredient rows, multiplied by a coefficient, onto the current
    ''' article's normative. It either replaces the current rows or merges with them.
    ''' </summary>
    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click
        ' Master data may only be changed on the main database, so the copy stops here on any
        ' other database.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If nudIDArtiklaProizv.Value = 0 Then
            Poruka(MLString.ml_string(4683, "ODABERITE ARTIKL NA KOJI ŽELITE KOPIRATI NORMATIVE"))
            Application.DoEvents()
            txtEANProizv.Focus()
            Exit Sub
        End If
        Try
            Dim dt As DataTable = Nothing
            Dim Ko As Decimal = 0.0
            Dim xQuery As String = ""
            Dim xCommand As New SqlClient.SqlCommand("", myConnection)
            ' The search filter depends on whether production or sales normatives are being
            ' edited.
            If chkProizvodniNorm.Checked = True Then
                nudIDArtiklaSa.Value = frmFindPLU.FindPLU(3, 93, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            Else
                nudIDArtiklaSa.Value = frmFindPLU.FindPLU(0, 9, 96, 0, 999, 999, 999, 0, False, 999, Nothing)
            End If
            If nudIDArtiklaSa.Value = 0 Then
                Exit Sub
            ElseIf nudIDArtiklaProizv.Value = nudIDArtiklaSa.Value Then
                Poruka(MLString.ml_string(4684, "ODABRAN JE ISTI ARTIKL"))
                nudIDArtiklaSa.Value = 0
                Exit Sub
            End If
            ' dt only serves the empty check. The rows actually copied are selected from NormS by
            ' xIdNormSa, the source article's header for the same kind.
            dt = DajNorm(-1, nudIDArtiklaSa.Value)
            Dim xIdNormSa As Integer = DajIdNormG(-1, nudIDArtiklaSa.Value, If(chkProizvodniNorm.Checked = True, "P", "U"))
            If dt.Rows.Count = 0 Then
                Poruka(MLString.ml_string(4685, "ODABRANI ARTIKL NEMA DEFINIRANIH NORMATIVA"))
                nudIDArtiklaSa.Value = 0
                Exit Sub
            Else
                If nudIDArtiklaSa.Value <> 0 Then 'OK
                    ' A coefficient of 0 cancels the copy. Any other value multiplies both the net
                    ' and gross quantities of the source.
                    Ko = frmFindTastNum.FindTastNum(MLString.ml_string(4686, "UNESITE KOEFICIJENT ZA NORMATIVE"))
                    If Ko = 0 Then Exit Sub
                    ' #norm is a session temp table on myConnection. It holds the current rows to
                    ' keep when the user declines replacement, and it is dropped after the merge.
                    xQuery = "create table #norm (idnorm int, idsastojka bigint, normativNeto decimal(18,5), normativBruto decimal (18,5))"
                    xCommand.CommandText = xQuery
                    xCommand.ExecuteNonQuery()
                    ' With an existing header, answering No first saves the current rows into
                    ' #norm. Either answer then deletes every NormS row of that header, so Yes
                    ' leaves only the copied rows.
                    If xIdNormG <> 0 Then
                        If moj_msgbox("Želite li zamijeniti postojeći normativ ?", "Kopiranje normativa", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then
                            xQuery = "Insert into #norm (idnorm, idsastojka, normativneto, normativbruto) select idnorm, idsastojka, normativneto, normativbruto " & _
                                            " from NormS where idNorm=" & xIdNormG
                            xCommand.CommandText = xQuery
                            xCommand.ExecuteNonQuery()
                        End If
                        xQuery = " Delete from NormS where IdNorm=" & xIdNormG
                        xCommand.CommandText = xQuery
                        xCommand.ExecuteNonQuery()
                    Else
                        ' Without a header, a new NormG row is inserted for cost centre -1 and the
                        ' chosen kind, marked active and stamped with the user and server time.
                        ' The trailing select returns the new IdNorm through SCOPE_IDENTITY, and
                        ' ExecuteScalar stores it in xIdNormG.
                        xQuery = "INSERT INTO NormG (IDArtikla,MT,Vrsta,aktivan,userorg,datumorg)VALUES (" & nudIDArtiklaProizv.Value & ",-1,'" & If(chkProizvodniNorm.Checked = True, "P", "U") & "',1," & _
                        "@userorg,getdate() ); select IDNorm from NormG where (idNorm = SCOPE_IDENTITY())"
                        xCommand.CommandText = xQuery
                        xCommand.Parameters.AddWithValue("@userorg", "" & gUserName)
                        xIdNormG = xCommand.ExecuteScalar
                    End If
                    ' The scaled source rows and the kept rows are unioned and grouped per
                    ' ingredient, so an ingredient found in both appears once with summed
                    ' quantities. For example, Ko 2, source net 0.100 and kept 0.050 give 0.250.
                    ' Replace turns a comma decimal into a SQL literal, so 1,5 becomes 1.5.
                    xQuery = " INSERT INTO dbo.NormS (idNorm ,idsastojka ,NormativNeto ,NormativBruto) " & _
                            "select idnorm, idsastojka, sum(normativneto) normativNeto, sum(normativBruto) NormativBruto " & _
                            "from ( Select " & xIdNormG & " idnorm,IDSastojka,NormativNeto*" & Replace(Ko, ",", ".") & " normativNeto ,NormativBruto*" & Replace(Ko, ",", ".") & " normativBruto " & _
                            " from NormS where IdNorm = " & xIdNormSa & " " & _
                            " union all " & _
                            " Select idnorm,IDSastojka,NormativNeto,NormativBruto " & _
                            " from #norm) n " & _
                            " group by idNorm, idsastojka "
                    xCommand.CommandText = xQuery
                    xCommand.ExecuteNonQuery()

                    xQuery = "drop table #norm"
                    xCommand.CommandText = xQuery
                    xCommand.ExecuteNonQuery()
                    ' Reloads dgvNorm with the merged rows and clears the ingredient inputs.
                    PostaviNormativ()

                End If
            End If

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4687, "GREŠKA PRI KOPIRANJU NORMATIVA") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(4680, "NORMATIVI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a history report of the article's normatives over a chosen date range from the
    ''' log_normativa procedure.
    ''' </summary>
    Private Sub btnLog_Click(sender As System.Object, e As System.EventArgs) Handles btnLog.Click
        If nudIDArtiklaProizv.Value = 0 Then
            Poruka("Artikl ???")
            Exit Sub
        End If
        ' The range dialog starts at 1 January of the current year and ends now.
        Dim ds As DataTable = frm_find_od_do.find_od_do(DateSerial(Date.Now.Year, 1, 1), Date.Now)
        ' Nothing means the range dialog was cancelled.
        If IsNothing(ds) Then Exit Sub
        poruka_radim(False, "", "")
        Try
        ' params(3) declares four elements, indexes 0 to 3.
        Dim params(3) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@mt", SqlDbType.Int)
        params(0).Value = -1

        params(1) = New SqlClient.SqlParameter("@idArtikla", SqlDbType.Int)
        params(1).Value = nudIDArtiklaProizv.Value

        params(2) = New SqlClient.SqlParameter("@od_datuma", SqlDbType.DateTime)
        ' The dates are sent as text covering the start of the first day and the end of the last
        ' day, so both whole days are included.
        params(2).Value = Format(ds.Rows(0)("od"), "yyyy-MM-dd 00:00:00")

        params(3) = New SqlClient.SqlParameter("@do_datuma", SqlDbType.DateTime)
        params(3).Value = Format(ds.Rows(0)("do"), "yyyy-MM-dd 23:59:59")

        Dim dt As DataTable = SelectFromSP("log_normativa", params, Nothing)

        ' Rows whose minDat equals this date do not advance the sequence number. They share the
        ' number of the row before them, or 0 when they come first.
        Dim graniceDatuma As Date = DateSerial(2000, 1, 1)

        Dim data As New DataTable("podaci")
        Dim rb As New DataColumn("rb", GetType(Int32))
        Dim period As New DataColumn("period", GetType(String))
        Dim artikl As New DataColumn("artikl", GetType(String))
        Dim normativ As New DataColumn("normativ", GetType(String))
        data.Columns.Add(rb)
        data.Columns.Add(period)
        data.Columns.Add(artikl)
        data.Columns.Add(normativ)
        Dim i As Integer = 0
        For j As Integer = 0 To dt.Rows.Count - 1

            If dt.Rows(j).Item("minDat") <> graniceDatuma Then
                i += 1
            End If
            ' kon_norm is read as comma-separated "article*quantity" pairs, and each pair becomes
            ' one report row with the same number and period. For example, "15*0.25,22*1" gives
            ' two rows, named through mNazivArtikla from 15 and 22.
            Dim S() As String = dt.Rows(j).Item("kon_norm").ToString.Split(",")
            For x As Integer = 0 To S.Length - 1
                Dim norm() As String = S(x).ToString.Split("*")
                Dim dtrow As DataRow = data.NewRow
                dtrow.Item("rb") = i
                dtrow.Item("period") = Format(dt.Rows(j).Item("minDat"), "dd.MM.yyyy HH:mm:ss") & " - " & Format(dt.Rows(j).Item("maxDat"), "dd.MM.yyyy HH:mm:ss")
                dtrow.Item("artikl") = mNazivArtikla(norm(0))
                dtrow.Item("normativ") = norm(1)
                data.Rows.Add(dtrow)
            Next
        Next

        ' The report is bound to the built table before its parameters are set, and frmCR then
        ' shows it maximized.
        Dim rpt As New rpt_log_normativa
        rpt.SetDataSource(data)

        frmCR.CrystalReportViewer1.ReportSource = rpt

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

        rpt.SetParameterValue("Dokument", "POVIJEST NORMATIVA")
        rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
        rpt.SetParameterValue("MT", cboMT.Text)
        rpt.SetParameterValue("NazivArtikla", lblNazivArtiklaProizv.Text)
        ' The footer carries the application's major, minor and build version, the machine name,
        ' the user and the print time.
        rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
        poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, "Normativi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the current article's ingredients. The calculation figures come from the summary
    ''' fields, so they show the last btnPrikazi result, or whatever the fields hold if it was never
    ''' run.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Only shows the busy indicator, and any error here is ignored.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            ' Reads the NormS rows with ingredient names for the article's cost centre -1 header
            ' of the selected kind.
            Dim dt As DataTable = SelectResult(" Select NormS.NormativNeto,NormS.NormativBruto,Artikli.Naziv " & _
                                " from NormS inner join Artikli on NormS.IDSastojka=Artikli.ID " & _
                                " left join NormG on NormS.IdNorm=NormG.IdNorm " & _
                                " Where NormG.MT=-1 and NormG.vrsta='" & If(chkProizvodniNorm.Checked = True, "P", "U") & "' and NormG.IDArtikla = " & nudIDArtiklaProizv.Value, Nothing, True)
            Dim rpt As New rptIspisNormativaPojedinacno
            rpt.SetDataSource(dt)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            rpt.SetParameterValue("mMT", "Mjesto troška:")
            rpt.SetParameterValue("mDatum", "Datum:")
            rpt.SetParameterValue("mNazivSastojka", "Naziv sastojka")
            rpt.SetParameterValue("mNormativNeto", "Normativ neto")
            rpt.SetParameterValue("mNormativBruto", "Normativ bruto")
            rpt.SetParameterValue("mKalkulacija", "Kalkulacija :")
            rpt.SetParameterValue("mNetoNC", "Neto NC :")
            rpt.SetParameterValue("mBrutoNC", "Bruto NC :")
            rpt.SetParameterValue("mPDV", "PDV :")
            rpt.SetParameterValue("mPP", "PP :")
            rpt.SetParameterValue("mMarza", "Marža % :")
            rpt.SetParameterValue("mProdajnaCijena", "Prodajna cijena :")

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

            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Datum", Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("NetoNC", nudUkupnoNCNeto.Value)
            rpt.SetParameterValue("BrutoNC", nudUkupnoNCBruto.Value)
            rpt.SetParameterValue("ProdajnaCijena", nudProdajna.Value)
            rpt.SetParameterValue("Marza%", nudMarzaP.Value)
            rpt.SetParameterValue("PDV", nudPDV.Value)
            rpt.SetParameterValue("PP", nudPP.Value)

            rpt.SetParameterValue("NazivArtikla", lblNazivArtiklaProizv.Text)

            ' The report title follows the normative kind.
            If chkProizvodniNorm.Checked = True Then rpt.SetParameterValue("VrstaNormativa", MLString.ml_string(4681, "PROIZVODNI NORMATIV")) Else rpt.SetParameterValue("VrstaNormativa", MLString.ml_string(4682, "PRODAJNI NORMATIV"))

            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, "Normativi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the per-cost-centre normative dialog modally for the current article, passing its
    ''' name, kind and nudVrsta. It does nothing when no article is chosen.
    ''' </summary>
    Private Sub btnMT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMT.Click
        If nudIDArtiklaProizv.Value = 0 Then Exit Sub
        Dim frmNormMT As New frmNormativiMT(nudIDArtiklaProizv.Value, lblNazivArtiklaProizv.Text, chkProizvodniNorm.Checked, nudVrsta.Value)
        frmNormMT.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills the gross quantity from a helper dialog, given the ingredient and its net quantity.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        nudBrutto.Value = frmfindBruttoNormativ.FindBruttoNormativ(nudIDArtiklaSast.Value, nudNetto.Value)
    End Sub
#End Region

#Region " - NORMATIV PROIZVODNOG ARTIKLA - "
    ''' <summary>
    ''' Enter with a code typed moves focus on, so txtEANProizv_LostFocus resolves the code. Enter
    ''' on an empty box opens the search dialog instead.
    ''' </summary>
    Private Sub txtEANProizv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEANProizv.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtEANProizv.Text <> "" Then
                Try
                    SendKeys.Send(vbTab)
                Catch ex As Exception
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                lblNazivArtiklaProizv.Text = ""
                If chkProizvodniNorm.Checked = True Then
                    nudIDArtiklaProizv.Value = frmFindPLU.FindPLU(3, 93, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                Else
                    ' The stored Drzava setting changes which search filter the sales case uses.
                    If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                        nudIDArtiklaProizv.Value = frmFindPLU.FindPLU(0, 22, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                    Else
                        nudIDArtiklaProizv.Value = frmFindPLU.FindPLU(0, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                    End If
                End If
                ' The header id is refreshed before the zero check, so cancelling the search still
                ' overwrites xIdNormG with the result for article 0.
                xIdNormG = DajIdNormG(-1, nudIDArtiklaProizv.Value, If(chkProizvodniNorm.Checked = True, "P", "U"))
                If nudIDArtiklaProizv.Value = 0 Then Exit Sub
                PostaviArtikl(True)
                PostaviNormativ()
                SendKeys.Send(vbTab)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the typed code through the EAN table and takes the first match's article. An
    ''' unknown code clears the article id, selects the text and keeps focus in the box.
    ''' </summary>
    Private Sub txtEANProizv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANProizv.LostFocus
        If txtEANProizv.Text = "" Then
            Exit Sub
        End If
        Try
            ' Apostrophes are doubled so they stay inside the SQL string literal.
            Dim dt As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEANProizv.Text, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count = 0 Then
                dt = Nothing
                nudIDArtiklaProizv.Value = 0
                Poruka(MLString.ml_string(4677, "ARTIKL S UNESENOM ŠIFROM / EAN NIJE DEFINIRAN !"))
                txtEANProizv.Select(0, Len(txtEANProizv.Text))
                txtEANProizv.Focus()
                Exit Sub
            Else
                nudIDArtiklaProizv.Value = dt.Rows(0).Item("IDArtikla")
            End If
            ' Refreshes the header id, the name and EAN, and the ingredient grid for the resolved
            ' article.
            xIdNormG = DajIdNormG(-1, nudIDArtiklaProizv.Value, If(chkProizvodniNorm.Checked = True, "P", "U"))
            PostaviArtikl(True)
            PostaviNormativ()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Normativi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtEANProizv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANProizv.GotFocus
        txtEANProizv.Select(0, Len(txtEANProizv.Text))
    End Sub
    Private Sub txtEANProizv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEANProizv.TextChanged
    End Sub
#End Region

#Region " - SASTOJCI ZA PROIZVODNI ARTIKL - "

    ''' <summary>
    ''' Same pattern for an ingredient, except that the article is not saved until Enter in
    ''' nudBrutto. Both branches use the same search filter.
    ''' </summary>
    Private Sub txtEANSast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEANSast.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtEANSast.Text <> "" Then
                SendKeys.Send(vbTab)
            Else
                lblNazivArtiklaSast.Text = ""
                If chkProizvodniNorm.Checked = True Then
                    nudIDArtiklaSast.Value = frmFindPLU.FindPLU(1, 2, 3, 0, 5, 9, 96, 0, False, 999, Nothing)
                Else
                    nudIDArtiklaSast.Value = frmFindPLU.FindPLU(1, 2, 3, 0, 5, 9, 96, 0, False, 999, Nothing)
                End If
                If nudIDArtiklaSast.Value = 0 Then Exit Sub
                PostaviArtikl(False)
                SendKeys.Send(vbTab)
            End If
        End If
    End Sub

    Private Sub txtEANSast_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANSast.LostFocus
        If txtEANSast.Text = "" Then
            Exit Sub
        End If
        ' When nudVrsta is 22 and the grid already has a row, a further ingredient is refused with
        ' a warning.
        If nudVrsta.Value = 22 Then
            If dgvNorm.RowCount > 0 Then
                XtraMessageBox.Show(MLString.ml_string(4678, "ODABRANA VRSTA PRODAJNOG ARTIKLA MOŽE SADRŽAVATI SAMO JEDAN SASTAVNI ARTIKL !"), MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        Try
            Dim dt As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEANSast.Text, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count = 0 Then
                dt = Nothing
                nudIDArtiklaSast.Value = 0
                Poruka(MLString.ml_string(4677, "ARTIKL S UNESENOM ŠIFROM / EAN NIJE DEFINIRAN !"))
                txtEANSast.Select(0, Len(txtEANSast.Text))
                txtEANSast.Focus()
                Exit Sub
            Else
                nudIDArtiklaSast.Value = dt.Rows(0).Item("IDArtikla")
            End If
            PostaviArtikl(False)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Normativi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtEANSast_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANSast.GotFocus
        txtEANSast.Select(0, Len(txtEANSast.Text))
    End Sub

    ''' <summary>
    ''' Shows the name and EAN of the produced article (True) or the ingredient (False). The left
    ''' join still finds an article without an EAN, and concatenating with "" turns a DBNull EAN
    ''' into an empty text. With several EANs, the first returned row is used.
    ''' </summary>
    Public Sub PostaviArtikl(ByVal Proizv As Boolean)
        Dim dt As DataTable
        If Proizv = True Then
            dt = SelectResult("Select Naziv,Ean from Artikli left join ean on artikli.id = ean.idartikla where artikli.ID=" & nudIDArtiklaProizv.Value & " order by Naziv", Nothing, True)
        Else
            dt = SelectResult("Select Naziv,Ean from Artikli left join ean on artikli.id = ean.idartikla where artikli.ID=" & nudIDArtiklaSast.Value & " order by Naziv", Nothing, True)
        End If
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Poruka(MLString.ml_string(3596, "NEPOSTOJEĆI ARTIKL !"))
            Exit Sub
        Else
            If Proizv = True Then
                lblNazivArtiklaProizv.Text = dt.Rows(0).Item("Naziv")
                txtEANProizv.Text = "" & dt.Rows(0).Item("Ean")
            Else
                lblNazivArtiklaSast.Text = dt.Rows(0).Item("Naziv")
                txtEANSast.Text = "" & dt.Rows(0).Item("Ean")
            End If
        End If
    End Sub

    Private Sub nudBrutto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrutto.GotFocus
        nudBrutto.Select(0, Len(nudBrutto.Text))
    End Sub

    ''' <summary>
    ''' The save step. The empty-ingredient and main-database checks run on every key, so on a
    ''' non-main database each key press shows the message. Only Enter saves.
    ''' </summary>
    Private Sub nudBrutto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBrutto.KeyDown
        If txtEANSast.Text = "" Then Exit Sub
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            ' Without a header, AzurirajNormG is called and the id is read back through DajIdNormG
            ' before the row is saved.
            If xIdNormG = 0 Then
                AzurirajNormG(-1, nudIDArtiklaProizv.Value, False, If(chkProizvodniNorm.Checked = True, "P", "U"))
                xIdNormG = DajIdNormG(-1, nudIDArtiklaProizv.Value, If(chkProizvodniNorm.Checked = True, "P", "U"))
            End If
            ' Both quantities at 0 require permission 27, and any other input requires 26. Failing
            ' the check stops before anything is written.
            If nudBrutto.Value = 0 And nudNetto.Value = 0 Then
                If DozvolaOK(27, gUserID, True) = False Then Exit Sub
            Else
                If DozvolaOK(26, gUserID, True) = False Then Exit Sub
            End If

            ' The fifth argument is True exactly when both net and gross are 0. After the save the
            ' grid is reloaded, focus returns to the ingredient code, and xIdNormS goes back to 0.
            AzurirajNormS(xIdNormG, xIdNormS, nudIDArtiklaSast.Value, nudNetto.Value, If(nudBrutto.Value = 0 And nudNetto.Value = 0, True, False), nudBrutto.Value)
            PostaviNormativ()
            txtEANSast.Select()
            xIdNormS = 0
        End If
    End Sub
    ''' <summary>
    ''' Reloads the grid from DajNorm for cost centre -1 and clears the ingredient inputs. It does
    ''' nothing when no article is chosen.
    ''' </summary>
    Public Sub PostaviNormativ()
        If nudIDArtiklaProizv.Value = 0 Then
            Exit Sub
        Else
            Dim dtNorm As DataTable = DajNorm(-1, nudIDArtiklaProizv.Value)
            dgvNorm.DataSource = dtNorm
            Obrisi()
        End If
    End Sub

    ''' <summary>
    ''' Also clears the produced article, but xIdNormG and xIdNormS keep their values.
    ''' </summary>
    Private Sub ObrisiSve()
        txtEANProizv.Text = Nothing
        nudIDArtiklaProizv.Value = 0
        lblNazivArtiklaProizv.Text = Nothing
        nudIDArtiklaSast.Value = 0
        lblNazivArtiklaSast.Text = Nothing
        txtEANSast.Text = Nothing
        nudNetto.Value = 0
        nudBrutto.Value = 0
        nudIDArtiklaSa.Value = 0
    End Sub
    Private Sub Obrisi()
        nudIDArtiklaSast.Value = 0
        lblNazivArtiklaSast.Text = Nothing
        txtEANSast.Text = Nothing
        nudNetto.Value = 0
        nudBrutto.Value = 0
        nudIDArtiklaSa.Value = 0
    End Sub
    ''' <summary>
    ''' Loads the selected grid row into the editors and stores its IdNormS, so the next save in
    ''' nudBrutto_KeyDown passes that row's id. Any error, such as no selected row, is ignored.
    ''' </summary>
    Private Sub dgvNorm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvNorm.Click
        Try
            If dgvNorm.RowCount = 0 Then Exit Sub
            nudIDArtiklaSast.Value = dgvNorm.SelectedRows(0).Cells("IDSastojka").Value
            lblNazivArtiklaSast.Text = dgvNorm.SelectedRows(0).Cells("Naziv").Value
            nudNetto.Value = dgvNorm.SelectedRows(0).Cells("Netto").Value
            nudBrutto.Value = dgvNorm.SelectedRows(0).Cells("Brutto").Value
            xIdNormS = dgvNorm.SelectedRows(0).Cells("IdNormS").Value
            PostaviArtikl(False)
            nudNetto.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub nudNetto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNetto.GotFocus
        nudNetto.Select(0, Len(nudNetto.Text))
    End Sub

    ''' <summary>
    ''' Enter copies net into gross while gross is still 0, then moves focus on with Tab.
    ''' </summary>
    Private Sub nudNetto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudNetto.KeyDown
        If e.KeyCode = Keys.Enter Then
            If nudBrutto.Value = 0 Then
                nudBrutto.Value = nudNetto.Value
            End If
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBrutto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrutto.LostFocus

    End Sub

    Private Sub nudNetto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNetto.LostFocus
    End Sub
    ''' <summary>
    ''' The first Escape clears the article, its inputs and the grid. A second Escape, once the
    ''' article name is empty, closes the form.
    ''' </summary>
    Private Sub frmNormativi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape And lblNazivArtiklaProizv.Text <> Nothing Then
                ObrisiSve()
                Me.txtEANProizv.Focus()
                dgvNorm.DataSource = Nothing
            ElseIf e.KeyCode = Keys.Escape And lblNazivArtiklaProizv.Text = Nothing Then
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the cost-centre combo and selects the default from the stored DefMT setting, converted
    ''' to Long. Errors are ignored, which leaves the combo unfilled or unselected.
    ''' </summary>
    Private Sub frmNormativi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            Me.cboMT.DisplayMember = "NazivMT"
            Me.cboMT.ValueMember = "MT"
            Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " - KLASA - "
    ''' <summary>
    ''' After the designer setup, applies the colour scheme and sets the DevExpress message-box
    ''' localizer.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub
#End Region

#Region "LOST FOCUS"
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub
#End Region

#Region "GOT FOCUS"
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        cboMT.Select(0, Len(cboMT.Text))
    End Sub
#End Region

#Region "SCROLL"
    ''' <summary>
    ''' Keeps both grids at the same first visible row index, but only when each has more than one
    ''' row. The handler at 645 mirrors this in the other direction.
    ''' </summary>
    Private Sub dgvNorm_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvNorm.Scroll
        If dgvNorm.RowCount > 1 And dgvKalkNorm.RowCount > 1 _
                   Then dgvKalkNorm.FirstDisplayedScrollingRowIndex = dgvNorm.FirstDisplayedScrollingRowIndex
    End Sub

    Private Sub dgvKalkNorm_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvKalkNorm.Scroll
        If dgvNorm.RowCount > 1 And dgvKalkNorm.RowCount > 1 _
            Then dgvNorm.FirstDisplayedScrollingRowIndex = dgvKalkNorm.FirstDisplayedScrollingRowIndex
    End Sub
#End Region

#Region "CELL CLICK"

    Private Sub dgvNorm_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNorm.CellContentClick
    End Sub
#End Region

    Private Sub nudNetto_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNetto.ValueChanged

    End Sub

    Private Sub txtEANSast_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEANSast.TextChanged

    End Sub

    ''' <summary>
    ''' Clears the automatic selection after each binding, so no ingredient appears selected until
    ''' the user clicks one.
    ''' </summary>
    Private Sub dgvNorm_DataBindingComplete(sender As System.Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvNorm.DataBindingComplete
        dgvNorm.ClearSelection()
    End Sub

    Private Sub nudBrutto_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudBrutto.ValueChanged

    End Sub
End Class
