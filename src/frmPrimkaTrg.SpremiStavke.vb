' Saves one line of a stock receipt document for the selected location and keeps the editing grid
' in step with the database. btnSpremi_Click runs a chain of checks. On the first save it creates
' the PrimkeG header, then inserts or updates the PrimkeS line inside one transaction. After that
' it refreshes through PrikaziPrimku, PrikaziStavke and NovaStavka. Clicking a grid row loads that
' line back into the editors through PrikaziStavku. The controls nudIDPrimke, nudRB and
' nudGridIndex carry the current header ID, line number and selected row index between these
' methods.
Imports ADODB
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        ' Each check below shows a message or silently exits before anything is written, so a
        ' failed check leaves the database untouched.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim MyTable As DataTable = Nothing

        ' A header that also appears in KalkulacijeG with DeviznaKalk=1 is refused here, and the
        ' message shows that record's MT, number and year.
        MyTable = SelectResult("select ID, MT, Broj, Godina from KalkulacijeG where DeviznaKalk=1 and ID =" & nudIDPrimke.Value, Nothing, True)
        If MyTable.Rows.Count > 0 Then
            XtraMessageBox.Show(ml_string(5380, "ODABRANA PRIMKA JE DEFINIRANA KROZ DEVIZNU KALKULACIJU.") & vbNewLine & vbNewLine & ml_string(3667, "MT: ") & MyTable.Rows(0)("MT") & vbNewLine & ml_string(5381, "BROJ DEVIZNE KALK: ") & MyTable.Rows(0)("Broj") & vbNewLine & ml_string(5382, "GODINA: ") & MyTable.Rows(0)("Godina"), ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboMT.Focus()
            Exit Sub
        End If

        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If

        ' A zero retail price is reported as a missing calculation rather than as a price problem.
        If nudMPC.Value = 0 Then
            Poruka(ml_string(5383, "NE POSTOJI KALKULACIJA"))
            txtEAN.Focus()
            Exit Sub
        End If

        If nudKolicina.Value = 0 Then
            Poruka(ml_string(4546, "KOLIČINA NE MOŽE BITI NULA"))
            txtEAN.Focus()
            Exit Sub
        End If

        ' Entered quantity and unit share are only required to be non-zero when mUdioJMJTRGPrimka
        ' is set.
        If mUdioJMJTRGPrimka = True Then
            If nudUnesenaKolicina.Value = 0 Then
                Poruka(ml_string(5384, "UNESENA KOLIČINA NE MOŽE BITI NULA"))
                txtEAN.Focus()
                Exit Sub
            End If
            
            If nudUdioJMJ.Value = 0 Then
                Poruka(ml_string(5385, "UDIO JMJ NE MOŽE BITI NULA"))
                txtEAN.Focus()
                Exit Sub
            End If

        End If

        ' Creating a new header (ID 0) and adding lines to an existing one check different
        ' permission codes.
        If nudIDPrimke.Value = 0 Then
            If Not DozvolaOK(64, gUserID, True) Then
                Exit Sub
            End If
        Else
            If Not DozvolaOK(65, gUserID, True) Then
                Exit Sub
            End If
        End If

        ' The same ZBO_Z value is written into the header's Z column when a new header is created.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If chkKalkulacijaOK.Checked = False Then
            Exit Sub
        End If

        Dim u As String = ""
        Dim MyCommand As New SqlCommand(u, myConnection)
        Dim MyDataTable As New DataTable
        Dim SqlTransakcija As SqlTransaction
        Dim nIDPrimke As Long
        Try

            ' An ID of zero means no header exists yet, so one is built and inserted first.
            If nudIDPrimke.Value = 0 Then

                ' The supplier's active status is checked only when the value is a Long,
                ' btnZakljuci is enabled and a supplier is chosen.
                If TypeOf cboDobavljac.SelectedValue Is Long Then
                    If btnZakljuci.Enabled = True And cboDobavljac.SelectedValue <> 0 Then
                        If ProvjeriPartnera(CLng(cboDobavljac.SelectedValue), True) = False Then
                            XtraMessageBox.Show(ml_string(4279, "Odabrani dobavljač nije aktivan!"), ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            cboDobavljac.SelectedValue = 0
                            cboDobavljac.Focus()
                            Exit Sub
                        End If
                    End If
                End If


                ' nudSpremanje is raised only for the duration of PrikaziBrojDok.
                nudSpremanje = True
                PrikaziBrojDok()
                nudSpremanje = False
                Dim Vrsta As Integer
                If chkKonsignacija.Checked Then
                    Vrsta = 2
                Else
                    Vrsta = 1
                End If
                ' The ID is built from digits: MT padded to 5, the last two digits of the year,
                ' the kind digit, and the number padded to 10. For example MT 12, year 2024,
                ' non-consignment and number 345 give "000122410000000345", which becomes
                ' 122410000000345.
                nIDPrimke = CLng(cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).ToString.PadLeft(2, "0") & Vrsta & nudBroj.Value.ToString.PadLeft(10, "0"))
                ' IDENTITY_INSERT is switched on so the composed ID can be stored explicitly.
                ' Otpremnica and Racun both receive txtDokument. VrstaSkladista K/T is the same
                ' flag ZadnjaPrimka filters on.
                u = "SET IDENTITY_INSERT PrimkeG ON; " & "INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica,Racun, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " & " VALUES (" & nIDPrimke & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & cboDobavljac.SelectedValue & ",'" & Replace(txtDokument.Text, "'", "''") & "','" & Replace(txtDokument.Text, "'", "''") & "',0,0,'" & IIf(chkKonsignacija.Checked = True, "K", "T") & "','" & My.User.Name & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0" & "); SET IDENTITY_INSERT PrimkeG OFF"
                ' The header insert runs inside the transaction, so it is committed or rolled back
                ' together with the line write.
                SqlTransakcija = myConnection.BeginTransaction
                MyCommand.Transaction = SqlTransakcija
                MyCommand.CommandText = u
                MyCommand.ExecuteNonQuery()

                ' The new ID is placed in nudIDPrimke before the line SQL is built, because that
                ' SQL reads it from the control.
                nudIDPrimke.Value = nIDPrimke

            Else
                ' With an existing header, the transaction covers only the line write.
                SqlTransakcija = myConnection.BeginTransaction
                MyCommand.Transaction = SqlTransakcija
            End If

            ' Whether a row exists for this header and nudRB decides between INSERT and UPDATE.
            MyDataTable = SelectResultThread("Select * from PrimkeS where IDGlave=" & nudIDPrimke.Value & " and BrStavke=" & nudRB.Value)

            If MyDataTable.Rows.Count = 0 Then
                ' Decimal values are turned into text and any comma is swapped for a dot so they
                ' form SQL number literals. EAN alone goes in as a parameter.
                u = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos,Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN, UnesenaKolicina, UdioJMJ) " & "VALUES (" & nudIDPrimke.Value & "," _
                & nudRB.Value & "," _
                & nudIDArtikla.Value & "," _
                & Replace(nudKolicina.Value, ",", ".") & "," _
                & Replace(nudNabava.Value, ",", ".") & "," _
                & Replace(nudFakturna.Value, ",", ".") & "," _
                & Replace(nudRabatP.Value, ",", ".") & "," _
                & Replace(nudRabatKN.Value, ",", ".") & "," _
                & Replace(nudMarzaP.Value, ",", ".") & "," _
                & Replace(nudMarza.Value, ",", ".") & "," _
                & nudPDVID.Value & "," _
                & Replace(nudPDVP.Value, ",", ".") & "," _
                & Replace(nudPDV.Value, ",", ".") & "," _
                & Replace(nudAmbalaza.Value, ",", ".") & "," _
                & Replace(nudMPC.Value, ",", ".") & "," & "@EAN," & Replace(nudUnesenaKolicina.Value, ",", ".") & "," & Replace(nudUdioJMJ.Value, ",", ".") & ")"
                ' The new line is appended last, so its future grid index equals the current row
                ' count. For example, with 3 rows the new line becomes index 3, and PrikaziStavke
                ' selects it after the reload.
                nudGridIndex.Value = dgvPrimke.Rows.Count
            Else
                u = "UPDATE PrimkeS SET Kolicina = " _
                    & Replace(nudKolicina.Value, ",", ".") & ",NC = " & Replace(nudNabava.Value, ",", ".") & ",FakturnaCijena = " & Replace(nudFakturna.Value, ",", ".") & ",Rabat = " & Replace(nudRabatP.Value, ",", ".") & ",RabatIznos = " & Replace(nudRabatKN.Value, ",", ".") _
                    & ",Marza = " & Replace(nudMarzaP.Value, ",", ".") & ",MarzaIznos = " & Replace(nudMarza.Value, ",", ".") & ",PDVID = " & nudPDVID.Value & ",PDVStopa = " & Replace(nudPDVP.Value, ",", ".") & ",PDVIznos = " & Replace(nudPDV.Value, ",", ".") & ",Ambalaza = " & Replace(nudAmbalaza.Value, ",", ".") & _
                    ",MPC = " & Replace(nudMPC.Value, ",", ".") & ",EAN =@EAN,UnesenaKolicina=" & Replace(nudUnesenaKolicina.Value, ",", ".") & ",UdioJMJ=" & Replace(nudUdioJMJ.Value, ",", ".") & " WHERE IDGlave = " & nudIDPrimke.Value & " AND BrStavke = " & nudRB.Value
            End If

            ' The @EAN parameter serves both the INSERT and the UPDATE text.
            MyCommand.Parameters.AddWithValue("@EAN", txtEAN.Text)
            MyCommand.CommandText = u
            MyCommand.ExecuteNonQuery()
            ' The commit happens before the refresh calls, so the reloaded grid sees the saved
            ' line.
            MyCommand.Transaction.Commit()
            PrikaziPrimku()
            PrikaziStavke()
            NovaStavka()
            txtEAN.Select()


        Catch ex As Exception
            ' txtEAN is re-enabled because clicking a grid row disables it. After a rollback, a
            ' non-zero nIDPrimke means this call created the header, so the ID is reset to 0 and
            ' the next save builds the header again.
            txtEAN.Enabled = True
            If SqlTransakcija IsNot Nothing AndAlso SqlTransakcija.Connection IsNot Nothing Then
                SqlTransakcija.Rollback()
                If nIDPrimke <> 0 Then nudIDPrimke.Value = 0
            End If
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4082, "SPREMANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Reloads all lines of the current header, ordered by line number. The RIGHT JOIN keeps lines
    ''' whose article row is missing, and Iznos is quantity times retail price. It then sets the
    ''' next line number and restores the grid selection from nudGridIndex.
    ''' </summary>
    Sub PrikaziStavke()
        Dim sUpit As String = ""
        sUpit = "SELECT PrimkeS.IDGlave, PrimkeS.BrStavke, PrimkeS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, PrimkeS.Kolicina, PrimkeS.NC, PrimkeS.FakturnaCijena, PrimkeS.Rabat, PrimkeS.RabatIznos, PrimkeS.Marza, PrimkeS.MarzaIznos, PrimkeS.PDVID, PrimkeS.PDVStopa, PrimkeS.PDVIznos, PrimkeS.Ambalaza, PrimkeS.MPC, " & " PrimkeS.Kolicina * PrimkeS.MPC AS Iznos, PrimkeS.EAN " & " FROM Artikli RIGHT JOIN PrimkeS ON Artikli.ID = PrimkeS.IDArtikla WHERE PrimkeS.IDGlave = " & nudIDPrimke.Value & " ORDER BY PrimkeS.BrStavke"


        dgvPrimke.DataSource = SelectResult(sUpit, Nothing, True)

        If dgvPrimke.RowCount > 0 Then
            nudRB.Value = dgvPrimke.Rows(dgvPrimke.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            nudRB.Value = dgvPrimke.RowCount + 1
        End If

        ' A value of -1 means no row to reselect, so the selection is cleared and the grid scrolls
        ' to the end.
        If nudGridIndex.Value = -1 Then
            dgvPrimke.CurrentCell = Nothing
            If dgvPrimke.RowCount > 1 Then
                dgvPrimke.FirstDisplayedScrollingRowIndex = dgvPrimke.RowCount - 1
            End If
        Else

            ' An index beyond the reloaded rows throws, and the handler falls back to the -1
            ' behaviour.
            Try
                dgvPrimke.Rows(nudGridIndex.Value).Selected = True
                If dgvPrimke.RowCount > 1 Then
                    dgvPrimke.FirstDisplayedScrollingRowIndex = nudGridIndex.Value
                End If
            Catch ex As Exception
                nudGridIndex.Value = -1
                dgvPrimke.CurrentCell = Nothing
                If dgvPrimke.RowCount > 1 Then
                    dgvPrimke.FirstDisplayedScrollingRowIndex = dgvPrimke.RowCount - 1
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Acts only when some row is selected. It disables txtEAN so the line's article is not
    ''' re-entered, loads the line, and stores its index so the same row is reselected after saving.
    ''' </summary>
    Private Sub dgvPrimke_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPrimke.Click

        If dgvPrimke.RowCount = 0 Then Exit Sub
        Dim mSelected As Boolean = False
        For i = 0 To dgvPrimke.RowCount - 1
            If dgvPrimke.Rows(i).Selected Then
                mSelected = True
                Exit For
            End If
        Next
        If mSelected = False Then Exit Sub

        txtEAN.Enabled = False

        PrikaziStavku()
        nudGridIndex.Value = dgvPrimke.SelectedRows(0).Index

    End Sub

    ''' <summary>
    ''' Loads the selected grid line from the database by header, line number and article ID into
    ''' the editors. It then runs ZadnjaKalkulacija for that article, but only when loading
    ''' succeeded.
    ''' </summary>
    Private Sub PrikaziStavku()

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka("FISKALNI DAN NIJE OTVOREN !")
            Exit Sub
        End If


        Try
            Dim MyDataTable As DataTable = Nothing

            MyDataTable = SelectResult("SELECT PrimkeS.BrStavke, PrimkeS.IDArtikla, " & _
                       "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, PrimkeS.Kolicina, PrimkeS.EAN,PrimkeS.UnesenaKolicina,UdioJMJ " & _
                       " FROM Artikli RIGHT JOIN PrimkeS ON Artikli.ID = PrimkeS.IDArtikla WHERE PrimkeS.IDGlave = " & nudIDPrimke.Value & " and PrimkeS.BrStavke=" & dgvPrimke.SelectedRows(0).Cells("BrStavke").Value & " and PrimkeS.IDArtikla=" & dgvPrimke.SelectedRows(0).Cells("IDArtikla").Value & " ORDER BY PrimkeS.BrStavke", Nothing, True)

            nudRB.Value = MyDataTable.Rows(0)("BrStavke")
            txtEAN.Text = MyDataTable.Rows(0)("EAN")
            lblNazivArtikla.Text = MyDataTable.Rows(0)("Naziv")
            nudKolicina.Value = MyDataTable.Rows(0)("Kolicina")
            nudIDArtikla.Value = MyDataTable.Rows(0)("IDArtikla")
            nudUnesenaKolicina.Value = MyDataTable.Rows(0)("UnesenaKolicina")
            nudUdioJMJ.Value = MyDataTable.Rows(0)("UdioJMJ")
            ' When the registry value TrenutnaZalihaDok under Bratenex/OM is "1", the stock shown
            ' is the quantity as of the end of the document date.
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim myZaliha As Decimal = 0
                myZaliha = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                lblZaliha.Text = myZaliha
            End If

        Catch ex As Exception
            ' Any failure here, including no matching row, clears the line for a new one under
            ' the next line number, returns silently and skips ZadnjaKalkulacija.
            NovaStavka()
            nudRB.Value = dgvPrimke.Rows(dgvPrimke.RowCount - 1).Cells("BrStavke").Value + 1
            Exit Sub
        End Try
        ZadnjaKalkulacija(nudIDArtikla.Value)

    End Sub

    ''' <summary>
    ''' Returns the highest receipt number for the current storage kind (K or T), location and year,
    ''' or 0 when none exists. This keeps a separate numbering for each of these combinations,
    ''' matching the kind digit in the composed header ID.
    ''' </summary>
    Public Function ZadnjaPrimka() As Long

        ' A non-numeric location, and any error in the query below, leave the function at its
        ' default of 0.
        If IsNumeric(cboMT.SelectedValue) = False Then Exit Function

        Try

            Dim MyTable As DataTable
            MyTable = SelectResult("Select Max(BrojPrimke) as Br from PrimkeG where VrstaSkladista='" & IIf(chkKonsignacija.Checked = True, "K", "T") & "' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, Nothing, True)
            ' MAX over no rows gives a single NULL row, which is turned into 0.
            If IsDBNull(MyTable.Rows(0)("Br")) Then
                ZadnjaPrimka = 0
            Else
                ZadnjaPrimka = MyTable.Rows(0)("Br")
            End If
            MyTable = Nothing

        Catch ex As Exception
        End Try

    End Function

End Class
