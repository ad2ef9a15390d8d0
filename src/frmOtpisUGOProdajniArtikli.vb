' Lets the user pick a sold article by barcode or by search, shows that article's ingredient norm,
' and writes the ingredients, multiplied by an entered quantity, as line rows into one of three
' header/line table pairs: OtpisG/OtpisS, MedjusklG/MedjusklS or IzdatniceG/IzdatniceS. The form's
' Tag chooses the pair. The header fields (warehouse, year, number, date, note) and the running
' line number nudRB are read from, and written back to, the owning form: frmOtpisUGO,
' frmMedjuskladisnicaUgo or frm_izdatnica. When that form has no header ID yet, a header row is
' inserted first with a composed numeric ID, and the ID is stored on it so later saves only append
' lines. After each save the owning form is refreshed and this form is cleared for the next scan.
Imports DevExpress.XtraEditors

Public Class frmOtpisUGOProdajniArtikli

    ''' <summary>
    ''' Also reached from the Escape handler when the barcode box is already empty.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' Selecting the whole text on focus lets a new scan overwrite the previous code instead of
        ' being appended to it.
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Enter finishes a scan or a manual entry; other keys are left to the text box.
        If e.KeyCode = Keys.Enter Then
            ' BrisiKontrole empties txtEAN too, so the typed code is kept aside and written back
            ' after the other controls are reset.
            Dim sEAN As String = txtEAN.Text
            BrisiKontrole()
            txtEAN.Text = sEAN

            If txtEAN.Text <> "" Then
                Try
                    ' Doubling single quotes keeps a code that contains an apostrophe inside the
                    ' SQL string literal. When several EAN rows share the code, only the first
                    ' row's IDArtikla is used.
                    Dim dtArtikl As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)

                    If dtArtikl.Rows.Count = 0 Then
                        dtArtikl = Nothing
                        ' An unknown code leaves the controls cleared, with only the typed code
                        ' restored.
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        nudIDArtikla.Value = dtArtikl.Rows(0)("IDArtikla")
                        PostaviArtikl(nudIDArtikla.Value)
                    End If

                Catch ex As Exception
                    ' Query errors are shown as a message and leave the form in its reset state.
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' An empty code opens the article search instead; these fields on frmFindPLU are
                ' preset before FindPLU is called.
                frmFindPLU.nud0.Value = 0
                frmFindPLU.nud1.Value = 4
                frmFindPLU.nud2.Value = 5
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                nudIDArtikla.Value = frmFindPLU.FindPLU(0, 4, 5, 0, 999, 999, 999, 0, False, 999, Nothing)
                ' A result of 0 is treated as no article chosen, and the form stays empty.
                If nudIDArtikla.Value = 0 Then Exit Sub

                PostaviArtikl(nudIDArtikla.Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the name, the barcode and the ingredient grid for the article in nudIDArtikla. The ID
    ''' parameter is not read, so callers must set nudIDArtikla first, as both paths in
    ''' txtEAN_KeyDown do.
    ''' </summary>
    Private Sub PostaviArtikl(ID As Long)
        Dim dt As DataTable
        Dim dr As DataTable

        Try
            dt = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' Assumes the article row exists. An empty result throws here, and the Catch below
            ' skips the rest of the setup.
            lblNazivArtikla.Text = dt.Rows(0)("Naziv")


            ' Chooses the barcode to show: the first row flagged GlavniEAN wins, and with no
            ' flagged row the first row returned is used. Rows A (not main) and B (main) show B;
            ' rows A and B, both unflagged, show A. An article with no EAN rows keeps whatever is
            ' in txtEAN.
            Dim bEan As Boolean = False
            dr = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dr.Rows.Count > 0 Then
                For i As Integer = 0 To dr.Rows.Count - 1
                    If dr.Rows(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = dr.Rows(i).Item("EAN")
                        bEan = True
                        Exit For
                    Else
                        bEan = False
                    End If
                Next
                If bEan = False Then
                    txtEAN.Text = dr.Rows(0)("EAN")
                End If
            End If


            dr = Nothing

            ' Reads the article's ingredient norm. If any NormG header exists with mt=1, its
            ' ingredients are used; otherwise those with mt=-1 are used. Each row carries the
            ' ingredient ID, its name, the net quantity per unit of the article and an empty
            ' EANSastojka column.
            dt = SelectResult("if exists (select * from NormG where mt=1 and idartikla= " & nudIDArtikla.Value & ") BEGIN Select n.idsastojka, artikli.naziv NazivSastojka, n.NormativNeto, '' as EANSastojka from ( select NormG.idartikla , norms.idsastojka , norms.NormativNeto, norms.NormativBruto from normg inner join norms on normg.idNorm  = norms.idNorm where normg.idartikla = " & nudIDArtikla.Value & " and normg.mt=1 ) n inner join Artikli on artikli.id= n.idsastojka END else " &
                             "BEGIN Select n.idsastojka IDsastojka, artikli.naziv NazivSastojka, n.NormativNeto, '' as EANSastojka from ( select NormG.idartikla , norms.idsastojka , norms.NormativNeto, norms.NormativBruto from normg inner join norms on normg.idNorm = norms.idNorm where normg.idartikla = " & nudIDArtikla.Value & " and normg.mt=-1) n inner join Artikli on artikli.id= n.idsastojka END ", Nothing, True)


            ' With no ingredients the grid stays empty, since BrisiKontrole already cleared it,
            ' and focus still moves on.
            If dt.Rows.Count = 0 Then
                SendKeys.Send(vbTab)
                Exit Sub
            End If

            dgvOtpisUGOProdajniArtikli.DataSource = dt
            ' The simulated Tab moves focus to the next control in tab order, so entry can
            ' continue from the keyboard.
            SendKeys.Send(vbTab)
            dt = Nothing

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    ''' <summary>
    ''' Dispatches on Tag: "1" saves via SpremiOtpis, "2" via SpremiMS and "3" via spremi_izdatnicu;
    ''' any other Tag saves nothing. A zero quantity blocks every mode and returns the cursor to
    ''' nudKolicina.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If nudKolicina.Value = 0 Then
            nudKolicina.Focus()

        ElseIf Me.Tag = "1" Then ' OTPIS
            SpremiOtpis()
        ElseIf Me.Tag = "2" Then ' MEĐUSKLADIŠNICA
            SpremiMS()
        ElseIf Me.Tag = "3" Then 'IZDATNICA
            spremi_izdatnicu()
        End If
    End Sub

    ''' <summary>
    ''' Writes into IzdatniceG/IzdatniceS for frm_izdatnica. Unlike the other two save methods, it
    ''' inserts one line per grid row and takes the ingredient ID and norm from the grid cells. It
    ''' also adds lines on every save without checking whether the current line number is already
    ''' used.
    ''' </summary>
    Private Sub spremi_izdatnicu()
        ' The False call here is paired with the True calls at the end and in the Catch, so both
        ' exits from the Try restore it.
        poruka_radim(False, "", "")

        Dim sqlCom As String = ""
        ' One command on the shared myConnection is reused for every statement, with its text and
        ' parameters replaced before each execution. ExecuteNonQuery needs that connection to be
        ' open already.
        Dim cmd As New SqlClient.SqlCommand(sqlCom, myConnection)
        Dim dt As New DataTable
        Try
            'SPREMA NOVU GLAVU
            If frm_izdatnica.nudID.Value = 0 Then
                ' The header ID is the warehouse padded to 5 digits, the last two digits of the
                ' year, a 0, and the number padded to 10. For example, MT 12, a year ending in 25
                ' and number 7 give 00012 25 0 0000000007, which CLng reads as 122500000000007
                ' with the leading zeros dropped.
                Dim ID As Long = CLng(frm_izdatnica.cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(frm_izdatnica.nudGodina.Value, 3, 2).PadLeft(2, "0") & "0" & frm_izdatnica.nudBroj.Value.ToString.PadLeft(10, "0"))
                ' Only the note goes in as a parameter; the other values are concatenated, with
                ' the date as a yyyy-MM-dd literal and the user taken from gUserName.
                sqlCom = "insert into IzdatniceG (id,mt,godina,broj,datum,napomena,zakljuceno,storno,userorg,datumorg) values (" & ID & "," &
                             frm_izdatnica.cboMT.SelectedValue & "," &
                             frm_izdatnica.nudGodina.Value & "," &
                             frm_izdatnica.nudBroj.Value & ",'" &
                             Format(frm_izdatnica.dtpDatum.Value, "yyyy-MM-dd") & "'," &
                             "@Napomena,0,0,'" &
                             gUserName & "',getdate()) ; " &
                             "select id from IzdatniceG where (ID=SCOPE_IDENTITY ())"
                cmd.CommandText = sqlCom
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Napomena", frm_izdatnica.txtNapomena.Text)
                ' ExecuteNonQuery discards the rows of the trailing select, so the form keeps the
                ' composed ID rather than one read back.
                cmd.ExecuteNonQuery()

                ' Storing the ID on frm_izdatnica makes the next save skip the header insert and
                ' append lines under this header.
                frm_izdatnica.nudID.Value = ID
            End If

            'SPREMA NOVU STAVKU / STAVKE
            If dgvOtpisUGOProdajniArtikli.RowCount > 0 Then
                Dim i As Integer
                For i = 0 To dgvOtpisUGOProdajniArtikli.Rows.Count - 1
                    ' Fetched again for each grid row, using the warehouse, the document date
                    ' pinned to 23:59:59 and the sold article. Row i of the result supplies the
                    ' cost price for grid row i, so the two lists are paired by position.
                    dt = NCPLU_Sas(frm_izdatnica.cboMT.SelectedValue, Format(frm_izdatnica.dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                    Dim ncSastojka As Decimal = Nothing
                    Dim sifArtSastojka As Long = Nothing
                    Dim normGlave As Decimal = Nothing
                    Dim udioJMJ As Decimal = Nothing
                    Dim normSastojak As Decimal = 1
                    Dim EAN As String = ""

                    ' With an empty result, ncSastojka stays 0 and the line is written with a zero
                    ' cost price.
                    If dt.Rows.Count > 0 Then
                        ncSastojka = dt.Rows(i).Item("nc_sastojka")
                        EAN = EANArtikla(dt.Rows(i).Item("idsastojka"))
                    End If

                    ' kolicina_pak and kolicina hold the same value: the entered quantity times
                    ' the grid's normativneto, with udio_jmj fixed at 1. For example, quantity 3
                    ' and norm 0.25 give 0.75 in both. Replace turns a comma decimal separator
                    ' into the dot that SQL expects.
                    sqlCom = "Insert into IzdatniceS (id,rb,idartikla,naziv_artikla,kolicina_pak,udio_jmj,kolicina,jmj,nc) values (" &
                                frm_izdatnica.nudID.Value & "," &
                                frm_izdatnica.nudRB.Value & "," &
                                dgvOtpisUGOProdajniArtikli.Rows(i).Cells("idsastojka").Value & "," &
                                "@NazivArtikla," &
                                Replace(nudKolicina.Value * dgvOtpisUGOProdajniArtikli.Rows(i).Cells("normativneto").Value, ",", ".") & "," &
                                "1," & Replace(nudKolicina.Value * dgvOtpisUGOProdajniArtikli.Rows(i).Cells("normativneto").Value, ",", ".") & "," &
                                "@JMJ," &
                                Replace(ncSastojka, ",", ".") &
                                ")"
                    cmd.CommandText = sqlCom
                    cmd.Parameters.Clear()
                    ' The name and unit are looked up per ingredient and passed as parameters.
                    cmd.Parameters.AddWithValue("@NazivArtikla", mNazivArtikla(dgvOtpisUGOProdajniArtikli.Rows(i).Cells("idsastojka").Value))
                    cmd.Parameters.AddWithValue("@JMJ", daj_jmj_artikla(dgvOtpisUGOProdajniArtikli.Rows(i).Cells("idsastojka").Value))
                    cmd.ExecuteNonQuery()
                    ' Each inserted line takes the next running number from frm_izdatnica.nudRB.
                    frm_izdatnica.nudRB.Value = frm_izdatnica.nudRB.Value + 1
                Next
            End If

            ' The owning form redraws its lines, then this form clears itself and waits for the
            ' next barcode.
            frm_izdatnica.prikaz_stavaka()

            BrisiKontrole()
            txtEAN.Focus()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")

            ' Statements that ran before the error are not undone here; the message shows the
            ' exception text.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, "SPREMANJE IZDATNICE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes into MedjusklG/MedjusklS for frmMedjuskladisnicaUgo. Lines come from the rows
    ''' NCPLU_Sas returns for the sold article, not from the grid, which only has to be non-empty.
    ''' When a header already exists, lines are added only if no MedjusklS row exists yet at the
    ''' current nudRB.
    ''' </summary>
    Private Sub SpremiMS()
        poruka_radim(False, "", "")

        Dim sqlCom As String = ""
        Dim cmd As New SqlClient.SqlCommand(sqlCom, myConnection)
        Dim dt As New DataTable
        Try
            'SPREMA NOVU GLAVU
            If frmMedjuskladisnicaUgo.nudIDMed.Value = 0 Then
                ' The 5-digit warehouse part is Dopremno when chkUlaz is checked, otherwise
                ' Otpremno. It is followed by the year's last two digits, a 1 or 0 from chkUlaz, a
                ' 0, and the number padded to 9. Dopremno 3 with chkUlaz checked, a year ending in
                ' 25 and number 41 give 32510000000041. IIf evaluates both branches, so both combo
                ' boxes need a selected value.
                Dim ID As Long = CLng(IIf(frmMedjuskladisnicaUgo.chkUlaz.Checked, frmMedjuskladisnicaUgo.cboDopremno.SelectedValue.ToString.PadLeft(5, "0"), frmMedjuskladisnicaUgo.cboOtpremno.SelectedValue.ToString.PadLeft(5, "0")) &
                                Mid(frmMedjuskladisnicaUgo.nudGodina.Value, 3, 2).PadLeft(2, "0") & IIf(frmMedjuskladisnicaUgo.chkUlaz.Checked, 1, 0) & "0" &
                                frmMedjuskladisnicaUgo.nudBroj.Value.ToString.PadLeft(9, "0"))
                ' IDENTITY_INSERT is switched on only for this batch, so the composed ID can go
                ' into the identity column, and then switched off. Ulaz stores the checkbox as 1
                ' or 0, VrstaSkladista is fixed to 'U', and Z comes from ZBO_Z for the same
                ' warehouse used in the ID.
                sqlCom = "SET IDENTITY_INSERT MedjusklG ON; INSERT INTO MedjusklG (ID, Otpremno, Dopremno, Godina, RBMedjuskl, Datum, Ulaz, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " &
                         " VALUES (" & ID & "," &
                                        frmMedjuskladisnicaUgo.cboOtpremno.SelectedValue & "," &
                                        frmMedjuskladisnicaUgo.cboDopremno.SelectedValue & "," &
                                        frmMedjuskladisnicaUgo.nudGodina.Value & "," &
                                        frmMedjuskladisnicaUgo.nudBroj.Value & ",'" &
                                        Format(frmMedjuskladisnicaUgo.dtpDatum.Value, "yyyy-MM-dd") & "'," &
                                        IIf(frmMedjuskladisnicaUgo.chkUlaz.Checked, 1, 0) & "," &
                                        "@Napomena,0,0,'U','" &
                                        My.User.Name & "','" &
                                        Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," &
                                        ZBO_Z(IIf(frmMedjuskladisnicaUgo.chkUlaz.Checked, frmMedjuskladisnicaUgo.cboDopremno.SelectedValue, frmMedjuskladisnicaUgo.cboOtpremno.SelectedValue)) & ",0,0); SET IDENTITY_INSERT MedjusklG OFF"
                cmd.CommandText = sqlCom
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Napomena", frmMedjuskladisnicaUgo.txtNapomena.Text)
                cmd.ExecuteNonQuery()

                ' Stored before the lines are written, so the inserts below and later saves use it
                ' as IDGlave.
                frmMedjuskladisnicaUgo.nudIDMed.Value = ID

                If dgvOtpisUGOProdajniArtikli.RowCount > 0 Then
                    ' Ingredient cost rows for the sold article at the warehouse chosen by
                    ' chkUlaz, with the document date pinned to 23:59:59.
                    dt = NCPLU_Sas(IIf(frmMedjuskladisnicaUgo.chkUlaz.Checked, frmMedjuskladisnicaUgo.cboDopremno.SelectedValue, frmMedjuskladisnicaUgo.cboOtpremno.SelectedValue), Format(frmMedjuskladisnicaUgo.dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                    If dt.Rows.Count > 0 Then
                        For i As Integer = 0 To dt.Rows.Count - 1

                            Dim ncSast As Decimal = Nothing
                            Dim sifPDV As Long = Nothing
                            Dim stopaPDV As Decimal = Nothing
                            Dim iznosPDV As Decimal = Nothing
                            Dim normSastojak As Decimal = Nothing
                            Dim EAN As String = ""

                            ' stopaPDV and iznosPDV are derived from the row's PDVID and cost
                            ' price through PDVStopa and IznosPoreza. The quantity is the entered
                            ' quantity times the row's normativ.
                            sifPDV = dt.Rows(i).Item("PDVID")
                            stopaPDV = PDVStopa(dt.Rows(i).Item("PDVID"))
                            ncSast = dt.Rows(i).Item("nc_sastojka")
                            iznosPDV = IznosPoreza(stopaPDV, ncSast)
                            normSastojak = dt.Rows(i).Item("normativ")
                            EAN = EANArtikla(dt.Rows(i).Item("idsastojka"))

                            ' Kolicina and UnesenaKolicina hold the same product, and NC,
                            ' UnesenaCijena and VPCInterna hold the same cost price. IDArtiklaUlaz
                            ' repeats the ingredient ID, while UdioJMJ, Marza and MarzaIznos are
                            ' fixed at 1, 0 and 0. Quantity 2 with normativ 0.5 stores a quantity
                            ' of 1.
                            sqlCom = "INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN, IDArtiklaUlaz, VPCInterna, Marza, MarzaIznos ) VALUES (" &
                                        frmMedjuskladisnicaUgo.nudIDMed.Value & "," &
                                        frmMedjuskladisnicaUgo.nudRB.Value & "," &
                                        dt.Rows(i).Item("idsastojka") & "," &
                                        Replace(nudKolicina.Value * normSastojak, ",", ".") & "," &
                                        Replace(ncSast, ",", ".") & "," &
                                        Replace(nudKolicina.Value * normSastojak, ",", ".") & "," &
                                        Replace(ncSast, ",", ".") & ",1," &
                                        sifPDV & "," &
                                        Replace(stopaPDV, ",", ".") & "," &
                                        Replace(iznosPDV, ",", ".") & "," &
                                        "@EAN," & dt.Rows(i).Item("idsastojka") & "," &
                                        Replace(ncSast, ",", ".") & ",0,0)"
                            cmd.CommandText = sqlCom
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@EAN", EAN)
                            cmd.ExecuteNonQuery()
                            frmMedjuskladisnicaUgo.nudRB.Value = frmMedjuskladisnicaUgo.nudRB.Value + 1
                        Next
                    End If
                End If

            Else
                ' With an existing header, the current nudRB is checked first: if MedjusklS
                ' already has that line number under this header, nothing is inserted.
                dt = SelectResult("Select * from MedjusklS where IDGlave=" & frmMedjuskladisnicaUgo.nudIDMed.Value & " and BrStavke=" & frmMedjuskladisnicaUgo.nudRB.Value, Nothing, True)
                If dt.Rows.Count = 0 Then
                    If dgvOtpisUGOProdajniArtikli.RowCount > 0 Then
                        ' This is the same line-writing loop as in the new-header branch, so both
                        ' must change together when the column list changes.
                        dt = NCPLU_Sas(IIf(frmMedjuskladisnicaUgo.chkUlaz.Checked, frmMedjuskladisnicaUgo.cboDopremno.SelectedValue, frmMedjuskladisnicaUgo.cboOtpremno.SelectedValue), Format(frmMedjuskladisnicaUgo.dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                        If dt.Rows.Count > 0 Then
                            For i As Integer = 0 To dt.Rows.Count - 1

                                Dim ncSast As Decimal = Nothing
                                Dim sifPDV As Long = Nothing
                                Dim stopaPDV As Decimal = Nothing
                                Dim iznosPDV As Decimal = Nothing
                                Dim normSastojak As Decimal = Nothing
                                Dim EAN As String = ""

                                sifPDV = dt.Rows(i).Item("PDVID")
                                stopaPDV = PDVStopa(dt.Rows(i).Item("PDVID"))
                                ncSast = dt.Rows(i).Item("nc_sastojka")
                                iznosPDV = IznosPoreza(stopaPDV, ncSast)
                                normSastojak = dt.Rows(i).Item("normativ")
                                EAN = EANArtikla(dt.Rows(i).Item("idsastojka"))

                                sqlCom = "INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN, IDArtiklaUlaz, VPCInterna, Marza, MarzaIznos ) VALUES (" &
                                            frmMedjuskladisnicaUgo.nudIDMed.Value & "," &
                                            frmMedjuskladisnicaUgo.nudRB.Value & "," &
                                            dt.Rows(i).Item("idsastojka") & "," &
                                            Replace(nudKolicina.Value * normSastojak, ",", ".") & "," &
                                            Replace(ncSast, ",", ".") & "," &
                                            Replace(nudKolicina.Value * normSastojak, ",", ".") & "," &
                                            Replace(ncSast, ",", ".") & ",1," &
                                            sifPDV & "," &
                                            Replace(stopaPDV, ",", ".") & "," &
                                            Replace(iznosPDV, ",", ".") & "," &
                                            "@EAN," & dt.Rows(i).Item("idsastojka") & "," &
                                            Replace(ncSast, ",", ".") & ",0,0)"
                                cmd.CommandText = sqlCom
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@EAN", EAN)
                                cmd.ExecuteNonQuery()
                                frmMedjuskladisnicaUgo.nudRB.Value = frmMedjuskladisnicaUgo.nudRB.Value + 1
                            Next
                        End If
                    End If
                End If
            End If

            ' The owning form reloads its header and lines and then has NovaStavka called on it,
            ' before this form resets for the next scan.
            frmMedjuskladisnicaUgo.PrikaziMedjuskl()
            frmMedjuskladisnicaUgo.PrikaziStavke()
            frmMedjuskladisnicaUgo.NovaStavka()

            BrisiKontrole()
            txtEAN.Focus()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")

            ' As with the other save paths, statements already executed stay written when an error
            ' is reported.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4547, "SPREMANJE MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes into OtpisG/OtpisS for frmOtpisUGO and follows the same path as SpremiMS. It composes
    ''' and inserts a header when nudIDOtp is 0; otherwise it inserts lines only while the current
    ''' nudRB is free. Each line also records the sold article's ID, its name from the label, and
    ''' the entered quantity.
    ''' </summary>
    Private Sub SpremiOtpis()
        poruka_radim(False, "", "")

        Dim sqlCom As String = ""
        Dim cmd As New SqlClient.SqlCommand(sqlCom, myConnection)
        Dim dt As New DataTable
        Try
            'SPREMA NOVU GLAVU
            If frmOtpisUGO.nudIDOtp.Value = 0 Then
                ' Same layout as the IzdatniceG ID: 5-digit MT, 2-digit year, a 0, and a 10-digit
                ' number. MT 4, a year ending in 25 and number 120 give 42500000000120.
                Dim ID As Long = CLng(frmOtpisUGO.cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(frmOtpisUGO.nudGodina.Value, 3, 2).PadLeft(2, "0") & "0" & frmOtpisUGO.nudBroj.Value.ToString.PadLeft(10, "0"))
                ' Unlike the MedjusklG header, Datum here keeps the time of day from dtpDatum.
                sqlCom = "SET IDENTITY_INSERT OtpisG ON; INSERT INTO OtpisG (ID, MT, Godina, BrojOtpisa, Datum, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " &
                         " VALUES (" & ID & "," &
                                        frmOtpisUGO.cboMT.SelectedValue & "," &
                                        frmOtpisUGO.nudGodina.Value & "," &
                                        frmOtpisUGO.nudBroj.Value & ",'" &
                                        Format(frmOtpisUGO.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "',@Napomena,0,0,'U','" &
                                        My.User.Name & "','" &
                                        Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," &
                                        ZBO_Z(frmOtpisUGO.cboMT.SelectedValue) & ",0,0); SET IDENTITY_INSERT OtpisG OFF"
                cmd.CommandText = sqlCom
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Napomena", frmOtpisUGO.txtNapomena.Text)
                cmd.ExecuteNonQuery()

                frmOtpisUGO.nudIDOtp.Value = ID

                If dgvOtpisUGOProdajniArtikli.RowCount > 0 Then
                    dt = NCPLU_Sas(frmOtpisUGO.cboMT.SelectedValue, Format(frmOtpisUGO.dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                    If dt.Rows.Count > 0 Then
                        For i As Integer = 0 To dt.Rows.Count - 1

                            Dim ncSast As Decimal = Nothing
                            Dim sifPDV As Long = Nothing
                            Dim stopaPDV As Decimal = Nothing
                            Dim iznosPDV As Decimal = Nothing
                            Dim normSastojak As Decimal = Nothing
                            Dim EAN As String = ""

                            sifPDV = dt.Rows(i).Item("PDVID")
                            stopaPDV = PDVStopa(dt.Rows(i).Item("PDVID"))
                            ncSast = dt.Rows(i).Item("nc_sastojka")
                            iznosPDV = IznosPoreza(stopaPDV, ncSast)
                            normSastojak = dt.Rows(i).Item("normativ")
                            EAN = EANArtikla(dt.Rows(i).Item("idsastojka"))

                            ' KolProdArtikla stores the entered quantity itself, while Kolicina is
                            ' that quantity times the ingredient's normativ. With quantity 5 and
                            ' normativ 0.2, the line stores 5 sold and 1 of the ingredient.
                            sqlCom = "INSERT INTO OtpisS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN,IDProdArtikla,NazivProdArt,KolProdArtikla,Marza,MarzaIznos) VALUES (" &
                                        frmOtpisUGO.nudIDOtp.Value & "," &
                                        frmOtpisUGO.nudRB.Value & "," &
                                        dt.Rows(i).Item("idsastojka") & "," &
                                        Replace(nudKolicina.Value * normSastojak, ",", ".") & "," &
                                        Replace(ncSast, ",", ".") & "," &
                                        Replace(nudKolicina.Value * normSastojak, ",", ".") & "," &
                                        Replace(ncSast, ",", ".") & "," &
                                        "1," &
                                        sifPDV & "," &
                                        Replace(stopaPDV, ",", ".") & "," &
                                        Replace(iznosPDV, ",", ".") & "," &
                                        "@EAN," &
                                        nudIDArtikla.Value & "," &
                                        "@NazivProdArt," &
                                        Replace(nudKolicina.Value, ",", ".") &
                                        ",0,0)"
                            cmd.CommandText = sqlCom
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@EAN", EAN)
                            cmd.Parameters.AddWithValue("@NazivProdArt", lblNazivArtikla.Text)
                            cmd.ExecuteNonQuery()
                            frmOtpisUGO.nudRB.Value = frmOtpisUGO.nudRB.Value + 1
                        Next
                    End If
                End If
            Else
                ' The line-number check stops a second save at the same nudRB from inserting the
                ' lines again.
                dt = SelectResult("Select * from OtpisS where IDGlave=" & frmOtpisUGO.nudIDOtp.Value & " and BrStavke=" & frmOtpisUGO.nudRB.Value, Nothing, True)
                If dt.Rows.Count = 0 Then
                    If dgvOtpisUGOProdajniArtikli.RowCount > 0 Then
                        dt = NCPLU_Sas(frmOtpisUGO.cboMT.SelectedValue, Format(frmOtpisUGO.dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                        If dt.Rows.Count > 0 Then
                            For i As Integer = 0 To dt.Rows.Count - 1

                                Dim ncSast As Decimal = Nothing
                                Dim sifPDV As Long = Nothing
                                Dim stopaPDV As Decimal = Nothing
                                Dim iznosPDV As Decimal = Nothing
                                Dim normSastojak As Decimal = Nothing
                                Dim EAN As String = ""

                                sifPDV = dt.Rows(i).Item("PDVID")
                                stopaPDV = PDVStopa(dt.Rows(i).Item("PDVID"))
                                ncSast = dt.Rows(i).Item("nc_sastojka")
                                iznosPDV = IznosPoreza(stopaPDV, ncSast)
                                normSastojak = dt.Rows(i).Item("normativ")
                                EAN = EANArtikla(dt.Rows(i).Item("idsastojka"))

                                sqlCom = "INSERT INTO OtpisS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN,IDProdArtikla,NazivProdArt,KolProdArtikla,Marza,MarzaIznos) VALUES (" &
                                            frmOtpisUGO.nudIDOtp.Value & "," &
                                            frmOtpisUGO.nudRB.Value & "," &
                                            dt.Rows(i).Item("idsastojka") & "," &
                                            Replace(nudKolicina.Value * normSastojak, ",", ".") & "," &
                                            Replace(ncSast, ",", ".") & "," &
                                            Replace(nudKolicina.Value * normSastojak, ",", ".") & "," &
                                            Replace(ncSast, ",", ".") & "," &
                                            "1," &
                                            sifPDV & "," &
                                            Replace(stopaPDV, ",", ".") & "," &
                                            Replace(iznosPDV, ",", ".") & "," &
                                            "@EAN," &
                                            nudIDArtikla.Value & "," &
                                            "@NazivProdArt," &
                                            Replace(nudKolicina.Value, ",", ".") &
                                            ",0,0)"
                                cmd.CommandText = sqlCom
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@EAN", EAN)
                                cmd.Parameters.AddWithValue("@NazivProdArt", lblNazivArtikla.Text)
                                cmd.ExecuteNonQuery()
                                frmOtpisUGO.nudRB.Value = frmOtpisUGO.nudRB.Value + 1
                            Next
                        End If
                    End If
                End If
            End If

            ' Refreshes frmOtpisUGO in the same order as the MedjusklG path.
            frmOtpisUGO.PrikaziOtpis()
            frmOtpisUGO.PrikaziStavke()
            frmOtpisUGO.NovaStavka()

            BrisiKontrole()
            txtEAN.Focus()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")

            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4758, "SPREMANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        ' Selecting everything on focus lets a typed quantity replace the old value.
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the quantity box acts like Tab and moves focus on.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus

    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub

    Private Sub frmOtpisUGOProdajniArtikli_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each activation puts the cursor back in the barcode box.
        txtEAN.Focus()
    End Sub

    Private Sub frmOtpisUGOProdajniArtikli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The first Escape clears a filled-in barcode and everything loaded for it; Escape on an
        ' empty box closes the form.
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                BrisiKontrole()
                txtEAN.Focus()
            Else
                btnOdustani_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the entry controls. It is public and runs before every barcode lookup and after every
    ''' successful save. Clearing DataSource empties the grid, so RowCount drops to 0 and a save
    ''' made without loading a new article writes no lines.
    ''' </summary>
    Public Sub BrisiKontrole()
        txtEAN.Clear()
        lblNazivArtikla.Text = Nothing
        ' Setting the quantity to 0 also makes btnSpremi refuse to save until a quantity is
        ' entered again.
        nudKolicina.Value = 0
        dgvOtpisUGOProdajniArtikli.DataSource = Nothing
    End Sub

    Private Sub frmOtpisUGOProdajniArtikli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtEAN.Focus()
    End Sub

    Private Sub dgvOtpisUGOProdajniArtikli_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOtpisUGOProdajniArtikli.CellContentClick

    End Sub

    Private Sub dgvOtpisUGOProdajniArtikli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvOtpisUGOProdajniArtikli.Click

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' The back colour comes from postavi_boje. The static DevExpress Localizer.Active is replaced
    ''' with MsgBoxLocalizer, which affects every DevExpress editor in the process from then on.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
