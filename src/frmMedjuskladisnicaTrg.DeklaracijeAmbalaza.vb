' Prints declaration labels, shows document info and saves packaging lines for the document whose
' ID is in nudIDMed, where 0 means the document is not saved yet. The print and info actions first
' call SmijeDOK_NaBazi, and chkUlaz decides whether the receiving warehouse (cboDopremno with
' "ULAZ") or the sending one (cboOtpremno with "IZLAZ") is checked. Printing reads the document's
' items from MedjusklG and MedjusklS and hands them to one of five Crystal Reports shown in frmCR.
' Saving packaging may first insert the header with a composed ID, then replaces all of the
' document's ambalaza_inventar rows inside one transaction. mFormLoaded becomes True only once the
' form has been shown.
Partial Public Class frmMedjuskladisnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True in the Shown handler and never reset in this code.
    ''' </summary>
    Private mFormLoaded As Boolean = False
    Private LockPeriod As Boolean = False
    Private mPostojiInventura As Boolean = False

    ''' <summary>
    ''' Builds one table of the document's items, lets the user pick a declaration layout, and shows
    ''' the matching report in frmCR; any exception hides the busy message and shows the error text.
    ''' </summary>
    Private Sub btnDeklaracije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeklaracije.Click
        ' IIf evaluates both warehouse values, and the chosen one is passed together with the
        ' matching direction string.
        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Try
            ' Returns silently for an empty grid or a document without an ID, because the query
            ' below selects by that ID.
            If dgvMedjuskl.Rows.Count = 0 Or nudIDMed.Value = 0 Then
                Exit Sub
            End If

            Dim dt As DataTable = Nothing
            Dim Dokument As String = MLString.ml_string(4576, "MEĐU: ") & nudBroj.Value & " / " & nudGodina.Value
            ' The inner join on EAN with GlavniEAN = 1 leaves out items with no main EAN and
            ' repeats an item once per main EAN row. Every row's Napomena carries the same
            ' document label built from nudBroj and nudGodina.
            Dim dtIzlaz As DataTable = SelectResult(" SELECT Artikli.ID, Artikli.Naziv, MedjusklS.MPC, EAN.EAN, '" & Dokument & "' AS Napomena, Lower(JMJ.NazivJMJ) as JMJ, MedjusklS.Kolicina  FROM MedjusklG INNER JOIN  MedjusklS ON MedjusklG.ID = MedjusklS.IDGlave INNER JOIN  Artikli ON MedjusklS.IDArtikla = Artikli.ID INNER JOIN  EAN ON MedjusklS.IDArtikla = EAN.IDArtikla INNER JOIN  JMJ ON Artikli.JMJ = JMJ.IDJMJ  WHERE EAN.GlavniEAN = 1 and MedjusklG.ID = " & nudIDMed.Value, Nothing, True)

            If dtIzlaz.Rows.Count = 0 Then Exit Sub

            ' A result of 0 ends the method before the busy message appears; a value other than 1
            ' to 5 matches no case and shows no report.
            Dim dv As Integer = frmVrstaDeklaracije.VrstaDeklaracije(False)
            If dv = 0 Then
                Exit Sub
            End If

            ' The False call comes before the report work and the True call after it, both at the
            ' end of the Try and in the Catch.
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' Cases 3 and 4 also pass mNazivKorisnika; case 4 uses rptDeklaracije5. Case 5 builds
            ' its own tables instead of using dtIzlaz directly.
            Select Case dv
                Case 1
                    Dim rptDek As New rptDeklaracije
                    rptDek.SetDataSource(dtIzlaz)
                    frmCR.CrystalReportViewer1.ReportSource = rptDek
                    rptDek.SetParameterValue("NazivDok", MLString.ml_string(4576, "MEĐU: ") & nudBroj.Value & " / " & nudGodina.Value)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Case 2
                    Dim rptDek1 As New rptDeklaracije1
                    rptDek1.SetDataSource(dtIzlaz)
                    frmCR.CrystalReportViewer1.ReportSource = rptDek1
                    rptDek1.SetParameterValue("NazivDok", MLString.ml_string(4576, "MEĐU: ") & nudBroj.Value & " / " & nudGodina.Value)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Case 3
                    Dim rptDek3 As New rptDeklaracije3
                    rptDek3.SetDataSource(dtIzlaz)
                    frmCR.CrystalReportViewer1.ReportSource = rptDek3
                    rptDek3.SetParameterValue("NazivDok", MLString.ml_string(4576, "MEĐU: ") & nudBroj.Value & " / " & nudGodina.Value)
                    rptDek3.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Case 4
                    Dim rptDek5 As New rptDeklaracije5
                    rptDek5.SetDataSource(dtIzlaz)
                    frmCR.CrystalReportViewer1.ReportSource = rptDek5
                    rptDek5.SetParameterValue("NazivDok", MLString.ml_string(4576, "MEĐU: ") & nudBroj.Value & " / " & nudGodina.Value)
                    rptDek5.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                ' Case 5 writes one label row per unit of quantity, plus identifier rows for a
                ' subreport. Both tables carry RB, the index of the item in dtIzlaz, which is the
                ' only value they share.
                Case 5
                    Dim dtDeklaracija6 As New DataTable
                    Dim dtDeklaracije6Ident As New DataTable
                    Dim dtIdentifikatori As DataTable = Nothing

                    Dim dr6 As DataRow
                    Dim dr6Ident As DataRow
                    Dim EANKolicina As Decimal = 0

                    dtDeklaracija6.Columns.Add("Uvoznik", GetType(String))
                    dtDeklaracija6.Columns.Add("Proizvodjac", GetType(String))
                    dtDeklaracija6.Columns.Add("ZemljaPorijekla", GetType(String))
                    dtDeklaracija6.Columns.Add("Napomena", GetType(String))
                    dtDeklaracija6.Columns.Add("Naziv", GetType(String))
                    dtDeklaracija6.Columns.Add("EAN", GetType(String))
                    dtDeklaracija6.Columns.Add("NapomenaPlacanje", GetType(String))
                    dtDeklaracija6.Columns.Add("NapomenaPlacanje2", GetType(String))
                    dtDeklaracija6.Columns.Add("Sifra", GetType(String))
                    dtDeklaracija6.Columns.Add("MPC", GetType(Decimal))
                    dtDeklaracija6.Columns.Add("RB", GetType(Int64))
                    dtDeklaracija6.Columns.Add("RucniUnosCijene", GetType(Integer))

                    dtDeklaracije6Ident.Columns.Add("NazivGrupe", GetType(String))
                    dtDeklaracije6Ident.Columns.Add("NazivIdent", GetType(String))
                    dtDeklaracije6Ident.Columns.Add("RB", GetType(Int64))
                    Dim rptDek6 As New rptDeklaracije6

                    Dim mpcArtikla As Decimal = 0
                    For i = 0 To dtIzlaz.Rows.Count - 1

                        ' A null quantity counts as one label. A quantity of 3 gives three
                        ' identical rows. Zero or a negative value gives none, yet the item's
                        ' identifiers are still added.
                        EANKolicina = IIf(IsDBNull(dtIzlaz(i).Item("Kolicina")), 1, dtIzlaz(i).Item("Kolicina"))

                        Dim preskociArtikl As Boolean = False
                        ' Each pass runs the same lookup for the item, so the result is the same
                        ' on every pass.
                        For brojEAN As Integer = 1 To EANKolicina
                            dt = SelectResult("Select Uvoznik.Naziv as Uvoznik, Proizvodjac.Naziv as Proizvodjac, ZemljaPodrijetla.Naziv as ZemljaPorijekla, " & _
                                              "Sastav.Naziv as Napomena, Artikli.Naziv, EAN.EAN, Artikli_Dodatno.NapomenaPlacanje, Artikli_Dodatno.NapomenaPlacanje2, Artikli.Sifra " & _
                                              "from Artikli inner join Artikli_Dodatno on Artikli.ID = Artikli_Dodatno.IDArtikla left join Proizvodjac on Artikli_Dodatno.ProizvodjacID=Proizvodjac.ID " & _
                                              "left join ZemljaPodrijetla on Artikli_Dodatno.ZemljaPodrijetlaID=ZemljaPodrijetla.ID " & _
                                              "left join Uvoznik on Artikli_Dodatno.UvoznikID=Uvoznik.ID left join Sastav on Artikli_Dodatno.SastavID=Sastav.ID " & _
                                              "left join EAN on Artikli.ID = EAN.IDArtikla where EAN.GlavniEAN = 1 and Artikli.ID = " & dtIzlaz.Rows(i).Item("ID"), Nothing, True)

                            ' Because the lookup never changes, an empty result happens on the
                            ' first pass. The item then gets neither label rows nor identifier
                            ' rows. The inner join on Artikli_Dodatno also makes an item without
                            ' that row come back empty.
                            If dt.Rows.Count = 0 Then
                                preskociArtikl = True
                                Exit For
                            End If

                            ' The price comes from the document line, not from the article lookup.
                            mpcArtikla = dtIzlaz.Rows(i).Item("MPC")

                            dr6 = dtDeklaracija6.NewRow
                            dr6.Item("Uvoznik") = dt.Rows(0).Item("Uvoznik")
                            dr6.Item("Proizvodjac") = dt.Rows(0).Item("Proizvodjac")
                            dr6.Item("ZemljaPorijekla") = dt.Rows(0).Item("ZemljaPorijekla")
                            dr6.Item("Napomena") = dt.Rows(0).Item("Napomena")
                            dr6.Item("Naziv") = dt.Rows(0).Item("Naziv")
                            dr6.Item("EAN") = dt.Rows(0).Item("EAN")
                            dr6.Item("NapomenaPlacanje") = dt.Rows(0).Item("NapomenaPlacanje")
                            dr6.Item("NapomenaPlacanje2") = dt.Rows(0).Item("NapomenaPlacanje2")
                            dr6.Item("Sifra") = dt.Rows(0).Item("Sifra")
                            dr6.Item("MPC") = mpcArtikla
                            ' RB holds the zero-based item index, so every copy of one item shares
                            ' the same value.
                            dr6.Item("RB") = i
                            dr6.Item("RucniUnosCijene") = 0
                            dtDeklaracija6.Rows.Add(dr6)
                        Next

                        If preskociArtikl Then Continue For

                        ' Only identifiers of group 4 are read for the item.
                        dtIdentifikatori = SelectResult("Select IdentifikatoriGrupe.NazivGrupe, Identifikatori.NazivIdent from IdentifikatoriGrupe inner join Identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe inner join Artikli_Identifikatori " & _
                                                        "on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.IDGrupe and Artikli_Identifikatori.IdentID = Identifikatori.IdentID where Artikli_Identifikatori.IDArtikla = " & dtIzlaz.Rows(i).Item("ID") & _
                                                        " and IdentifikatoriGrupe.IDGrupe = 4", Nothing, True)
                        For j = 0 To dtIdentifikatori.Rows.Count - 1
                            dr6Ident = dtDeklaracije6Ident.NewRow

                            dr6Ident.Item("NazivGrupe") = dtIdentifikatori.Rows(j).Item("NazivGrupe")
                            dr6Ident.Item("NazivIdent") = dtIdentifikatori.Rows(j).Item("NazivIdent")
                            dr6Ident.Item("RB") = i

                            dtDeklaracije6Ident.Rows.Add(dr6Ident)
                        Next

                    Next

                    ' The subreport is looked up by name; if it is not found, the exception goes
                    ' to the Catch.
                    rptDek6.Subreports.Item("subrptDeklaracija6Ident").SetDataSource(dtDeklaracije6Ident)

                    rptDek6.SetDataSource(dtDeklaracija6)
                    rptDek6.SetParameterValue("NazivKorisnika", mNazivKorisnika)

                    frmCR.CrystalReportViewer1.ReportSource = rptDek6
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
            End Select

            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same database check as printing, then shows INFOdokumenta for the MedjusklG row,
    ''' with 0 for an unsaved document.
    ''' </summary>
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        INFOdokumenta("MedjusklG", nudIDMed.Value)
    End Sub


    ''' <summary>
    ''' Marks that the form has been displayed.
    ''' </summary>
    Private Sub frmMedjuskladisnicaTrg_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        mFormLoaded = True
    End Sub

    ''' <summary>
    ''' After the designer setup, applies the form colour and sets the DevExpress localizer to
    ''' MsgBoxLocalizer.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    ''' <summary>
    ''' Saves the packaging chosen in the selection dialog as the complete set of ambalaza_inventar
    ''' rows for this document. If the document has no ID yet, it first inserts the header so the
    ''' rows have an ID to refer to.
    ''' </summary>
    Private Sub btn_ambalaza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ambalaza.Click
        Dim dt As DataTable
        ' The dialog opens before the btnZakljuci check, so with that button disabled a selection
        ' is made but not saved. A Nothing result means nothing is saved.
        dt = frm_odabir_ambalaze.odabir_ambalaze(4, 1, nudIDMed.Value)

        If IsNothing(dt) Or btnZakljuci.Enabled = False Then Exit Sub

        poruka_radim(False, "", "")
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        Dim sql_q As String
        Dim novi_ID As Int64
        Dim dt_tmp As DataTable
        Dim trans As SqlClient.SqlTransaction = Nothing
        Dim Novi As Integer
        Dim ncArtikla(), mpcArtikla() As Decimal

        sql_q = ""
        dt_tmp = New DataTable

        Try
            ReDim ncArtikla(0)
            ReDim mpcArtikla(0)
            Novi = 0
            novi_ID = 0

            For i = 0 To dt.Rows.Count - 1
                ' The price arrays grow with the loop, so index i matches row i of dt in the
                ' insert loop below.
                ReDim Preserve ncArtikla(i), mpcArtikla(i)
                ' Prices come from the warehouse chosen by chkUlaz. If the result is Nothing, both
                ' prices become 0. If the table has no rows, Rows(0) throws and the save stops in
                ' the Catch.
                dt_tmp = IIf(chkUlaz.Checked, Daj_trg_cijene(cboDopremno.SelectedValue, dt.Rows(i)("id"), Date.MinValue), Daj_trg_cijene(cboOtpremno.SelectedValue, dt.Rows(i)("id"), Date.MinValue))
                If dt_tmp Is Nothing Then
                    ncArtikla(i) = 0
                    mpcArtikla(i) = 0
                Else
                    ncArtikla(i) = dt_tmp.Rows(0)("NC")
                    mpcArtikla(i) = dt_tmp.Rows(0)("MPC")
                End If
            Next

            ' An unsaved document gets its number here, and its header is written in the same
            ' transaction as the packaging.
            If nudIDMed.Value = 0 Then
                ' nudSpremanje is True only while the number is filled in, and it is cleared again
                ' on success and in the Catch.
                nudSpremanje = True
                If chkUlaz.Checked Then
                    nudBroj.Value = PrikaziBrojDokUlaz()
                Else
                    PrikaziBrojDok()
                End If
                nudSpremanje = False

                If chkKonsignacija.Checked Then
                    Novi = 2
                Else
                    Novi = 1
                End If

                ' The ID is built as text and converted to Int64: warehouse ID padded to 5 digits,
                ' the 3rd and 4th digits of nudGodina, 1 or 0 for inbound, Novi (2 for
                ' konsignacija, else 1), and the number padded to 9 digits. For example, warehouse
                ' 12, digits 25, inbound, not konsignacija, number 7 gives 000122511000000007.
                ' That is 18 digits, which fits Int64.
                novi_ID = IIf(chkUlaz.Checked, cboDopremno.SelectedValue.ToString.PadLeft(5, "0"), cboOtpremno.SelectedValue.ToString.PadLeft(5, "0")) & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & IIf(chkUlaz.Checked, 1, 0) & Novi & nudBroj.Value.ToString.PadLeft(9, "0")

                ' IDENTITY_INSERT is turned on so the composed ID can be written explicitly. Both
                ' warehouses are stored, while Z comes from ZBO_Z of the warehouse chosen by
                ' chkUlaz.
                sql_q = "SET IDENTITY_INSERT MedjuSklG ON; INSERT INTO MedjuSklG (ID, Otpremno, Dopremno, " & _
                        "Godina, RBMedjuSkl, Datum, Ulaz, Napomena, " & _
                        "Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " & _
                        " VALUES (" & novi_ID & "," & cboOtpremno.SelectedValue & "," & cboDopremno.SelectedValue & "," & nudGodina.Value & "," & _
                        nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & IIf(chkUlaz.Checked, 1, 0) & ",@Napomena,0,0,'" & _
                        IIf(chkKonsignacija.Checked, "K", "T") & "',@UserOrg,'" & _
                        Format(Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(chkUlaz.Checked, ZBO_Z(cboDopremno.SelectedValue), ZBO_Z(cboOtpremno.SelectedValue)) & ",0,0 ); SET IDENTITY_INSERT MedjuSklG OFF "
                ' The ID is shown before the insert runs; the Catch sets it back to 0 if the new
                ' header is rolled back.
                nudIDMed.Value = novi_ID

                ' The transaction starts after the prices are read, so a price failure has nothing
                ' to roll back.
                trans = myConnection.BeginTransaction()
                myCommand.Transaction = trans

                myCommand.CommandText = sql_q
                myCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                myCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)
                myCommand.ExecuteNonQuery()
            Else
                trans = myConnection.BeginTransaction()
                myCommand.Transaction = trans
            End If

            ' Existing rows of document kind 4 are deleted and the dialog's rows inserted in their
            ' place, so the selection replaces the stored set rather than adding to it.
            myCommand.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=4 and id_dokumenta=" & nudIDMed.Value
            myCommand.ExecuteNonQuery()

            For i = 0 To dt.Rows.Count - 1
                ' Replace turns a comma decimal separator into a point for the SQL literal, so 1,5
                ' becomes 1.5. The same Replace is applied to the integer and price values.
                myCommand.CommandText = "Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, " & _
                        "vrsta_artikla,ulaz,izlaz,nc,pdv_id,pdv_stopa,mpc) values (4," & nudIDMed.Value & "," & dt.Rows(i)("id") & _
                        ",1," & Replace(dt.Rows(i)("ulaz"), ",", ".") & "," & Replace(dt.Rows(i)("izlaz"), ",", ".") & "," & Replace(ncArtikla(i), ",", ".") & "," & _
                        Replace(dt.Rows(i)("pdv_id"), ",", ".") & "," & Replace(dt.Rows(i)("pdv_stopa"), ",", ".") & "," & Replace(mpcArtikla(i), ",", ".") & ")"

                myCommand.ExecuteNonQuery()
            Next
            ' Commits the header insert, if any, together with the delete and all inserts.
            myCommand.Transaction.Commit()
            ' Clearing novi_ID keeps a later failure in this block from resetting the ID of a
            ' header that is now committed.
            novi_ID = 0
            poruka_radim(True, "", "")
            ' The button turns red only after a successful save.
            btn_ambalaza.BackColor = Color.Red

        Catch ex As Exception
            poruka_radim(True, "", "")
            ' PrikaziBrojDokUlaz may throw while nudSpremanje is set; it is cleared so that a
            ' changed number loads its document again, here and on the other screens.
            nudSpremanje = False
            ' trans is still Nothing if the failure came before a transaction began, for example
            ' during the price lookup. That is why the rollback is guarded. Errors from the
            ' rollback itself are not reported.
            Try
                trans.Rollback()
            Catch ex1 As Exception
            End Try
            ' novi_ID is nonzero only for a header composed in this call and not yet committed, so
            ' only that ID is cleared; an existing document keeps its ID.
            If novi_ID <> 0 Then nudIDMed.Value = 0
            Poruka(ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub
End Class
