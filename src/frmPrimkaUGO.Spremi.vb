' Saves one line item of a goods receipt from the form's fields, and creates the receipt header
' first when none exists yet. btnSpremi_Click runs a chain of guards: the database and user
' permissions, a chosen article, an open fiscal day, a nonzero quantity and unit share, and an
' optional purchase price deviation warning. It then writes the header and the item with
' concatenated SQL on the shared myConnection inside one transaction, and refreshes the receipt
' and item views afterwards. The value of nudIDPrimke and an item lookup decide between three
' actions: insert a new header with its first item, insert another item, or update an existing
' item. ZbrojiStavke separately totals the grid's Iznos column.
Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaUGO
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Spremi"
    ''' <summary>
    ''' Each guard exits before any transaction is opened, so a rejected save leaves the database
    ''' and nudIDPrimke untouched. A zero nudIDPrimke means the receipt header does not exist yet.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If


        ' Different permission codes are checked for creating a new receipt and for adding to or
        ' changing an existing one.
        If nudIDPrimke.Value = 0 Then
            If Not DozvolaOK(69, gUserID, True) Then
                Exit Sub
            End If
        Else
            If Not DozvolaOK(70, gUserID, True) Then
                Exit Sub
            End If
        End If

        ' An empty result from ZBO_Z blocks saving. The same value is later written into the
        ' header's Z column.
        If (ZBO_Z(cboMT.SelectedValue) = vbNullString) Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If (nudKolicina.Value = 0) Then
            Poruka(ml_string(4658, "UPIŠITE KOLIČINU"))
            nudKolicina.Focus()
            Exit Sub
        End If


        If (nudUdioJMJ.Value = 0) Then
            Poruka(ml_string(4150, "UPIŠITE UDIO U JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        End If


        ' Runs only when a positive warning percentage is set. It fetches the NC of the newest
        ' earlier receipt line for the same article, location and supplier dated before this
        ' receipt.
        If (my_app.upozori_na_promjenu_nc_posto > 0) Then
            Dim postojeci_nc = SelectResult("select top 1 Datum, nc from primkeS inner join PrimkeG on primkeG.id=primkes.idGlave where idArtikla = " & nudIDArtikla.Value & " and mt=" & cboMT.SelectedValue & " and PartnerID = " & CInt(Val(txt_dobavljac.Text)) & " and Datum < '" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "' " & " order by Datum Desc", Nothing, True)
            If (postojeci_nc.Rows.Count > 0) Then
                ' Example: a previous NC of 10 with a 5 percent threshold gives 0.5. A new unit
                ' price of 11 with no discount differs by 1, which exceeds 0.5 and prompts the
                ' user. The comparison uses the price after discount, which matches the NC written
                ' below.
                If postojeci_nc.Rows(0)("nc") * my_app.upozori_na_promjenu_nc_posto / 100 < Abs(nudCijenaJMJ.Value * (1 - nudRabat.Value / 100) - postojeci_nc.Rows(0)("nc")) Then
                    If moj_msgbox("Nova nabavna cijena različita je od prethodne za više od " & my_app.upozori_na_promjenu_nc_posto & " % !!!" & vbLf & "Želite li nastaviti ?", "Upozorenje", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = vbNo Then
                        Exit Sub
                    End If

                End If
            End If
        End If


        Dim str As String = ""
        Dim cmd As New SqlCommand(str, myConnection)
        Dim dtGlava As New DataTable
        Dim dtGlavaT As New DataTable
        Dim myTransaction As SqlTransaction
        ' Captured before any write, so the catch block knows whether nudIDPrimke was assigned
        ' during this call and must be reset.
        Dim novaPrimka As Boolean = (nudIDPrimke.Value = 0)


        Try

            If nudIDPrimke.Value = 0 Then
                ' The supplier activity check applies only to new receipts that have a supplier
                ' entered while btnZakljuci is enabled.
                If btnZakljuci.Enabled = True And txt_dobavljac.Text <> "" Then
                    If ProvjeriPartnera(CLng(0 + txt_dobavljac.Text), True) = False Then
                        XtraMessageBox.Show(ml_string(4279, "Odabrani dobavljač nije aktivan!"), ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txt_dobavljac.Focus()
                        Exit Sub
                    End If
                End If
                ' The flag is raised only for the duration of PrikaziBrojDok, which runs before
                ' nudBroj is read into the ID below.
                nudSpremanje = True

                PrikaziBrojDok()

                nudSpremanje = False

                ' The ID is built from the five-digit location, the last two digits of the year, a
                ' zero and the ten-digit receipt number. Example: location 12, year 2024 and
                ' number 37 give "00012"+"24"+"0"+"0000000037", which converts to the Long
                ' 12240000000037.
                Dim idg As String = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                Dim mg As String = Mid(nudGodina.Value, 3, 2).ToString.PadLeft(2, "0")
                Dim az As String = "0"
                Dim bp As String = nudBroj.Value.ToString.PadLeft(10, "0")

                Dim id As Long = idg & mg & az & bp

                ' IDENTITY_INSERT is switched on so the composed ID can go into the ID column, and
                ' off again in the same batch. Replace turns a culture decimal comma into the
                ' period SQL expects, and quotes in text fields are doubled.
                str = "SET IDENTITY_INSERT PrimkeG ON; " &
                "INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica,Racun, Zakljuceno, " &
                "Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno, NettoIznos, BruttoIznos) " &
                " VALUES (" & id & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & _
                ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & 0 + txt_dobavljac.Text & ",'" & Replace(txtDokument.Text, "'", "''") & _
                "','" & Replace(txtRacun.Text, "'", "''") & "'," & _
                "0,0,'U','" & Replace(My.User.Name, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                ZBO_Z(cboMT.SelectedValue) & ",0,0," & Replace(nudNettoIznosDokumenta.Value, ",", ".") & "," & Replace(nudBruttoIznosDokumenta.Value, ",", ".") & "); SET IDENTITY_INSERT PrimkeG OFF"

                ' The transaction starts only here, so the header and its first item commit or
                ' roll back together.
                myTransaction = myConnection.BeginTransaction()
                cmd.Transaction = myTransaction
                cmd.CommandText = str
                cmd.ExecuteNonQuery()
                ' Assigned before the item insert because that insert reads nudIDPrimke as
                ' IDGlave.
                nudIDPrimke.Value = id

                Dim dt = SelectResultThread("Select Vrsta from Artikli where ID=" & nudIDArtikla.Value)
                ' An article with Vrsta 5 only triggers an informational notice, and saving
                ' continues.
                If dt.Rows(0)("Vrsta") = 5 Then
                    XtraMessageBox.Show(ml_string(5413, "VRSTA ODABRANOG ARTIKLA JE TROŠAK !"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If


                ' NC is the unit price after discount, and RabatIznos is the discount amount for
                ' the line. Example: quantity 3, price 20 and a 10 percent discount give an NC of
                ' 18 and a RabatIznos of 6.
                str = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos," &
                " UnesenaKolicina, UnesenaCijena, UdioJMJ, EAN, PDVID, PDVStopa, PDVIznos) VALUES (" & nudIDPrimke.Value & "," & nudRB.Value & "," &
                 nudIDArtikla.Value & "," & Replace(nudKolicinaJMJ.Value, ",", ".") & "," &
                 Replace(nudCijenaJMJ.Value * (1 - nudRabat.Value / 100), ",", ".") & "," &
                 Replace(nudCijenaJMJ.Value, ",", ".") & "," & Replace(nudRabat.Value, ",", ".") &
                 "," & Replace(CDec(nudKolicinaJMJ.Value * nudCijenaJMJ.Value * nudRabat.Value / 100), ",", ".") &
                 "," & Replace(nudKolicina.Value, ",", ".") &
                 "," & Replace(nudCijena.Value, ",", ".") & "," & Replace(nudUdioJMJ.Value, ",", ".") &
                 ",'" & Replace(txtEAN.Text, "'", "''") & "'," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") &
                 "," & Replace(nudPDV.Value, ",", ".") & ")"

                cmd.CommandText = str
                cmd.ExecuteNonQuery()
                ' Stores the grid's row count at the moment of the insert, before the grid is
                ' refreshed.
                nudGridIndex.Value = dgvPrimkaUGO.Rows.Count


            Else
                Dim dt = SelectResultThread("Select Vrsta from Artikli where ID=" & nudIDArtikla.Value)
                If dt.Rows(0)("Vrsta") = 5 Then
                    XtraMessageBox.Show(ml_string(5413, "VRSTA ODABRANOG ARTIKLA JE TROŠAK !"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Checks whether an item with this header ID and item number already exists, which
                ' decides between insert and update.
                dtGlava = SelectResult("Select * from PrimkeS where IDGlave=" & nudIDPrimke.Value & " and BrStavke=" & nudRB.Value, Nothing, True)
                If dtGlava.Rows.Count = 0 Then
                    str = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos," &
                     " UnesenaKolicina, UnesenaCijena, UdioJMJ, EAN, PDVID, PDVStopa, PDVIznos) VALUES (" & nudIDPrimke.Value & "," &
                     nudRB.Value & "," & nudIDArtikla.Value & "," & Replace(nudKolicinaJMJ.Value, ",", ".") & "," &
                     Replace(nudCijenaJMJ.Value * (1 - nudRabat.Value / 100), ",", ".") & "," &
                     Replace(nudCijenaJMJ.Value, ",", ".") & "," & Replace(nudRabat.Value, ",", ".") &
                     "," & Replace(CDec(nudKolicinaJMJ.Value * nudCijenaJMJ.Value * nudRabat.Value / 100), ",", ".") & "," & Replace(nudKolicina.Value, ",", ".") &
                     "," & Replace(nudCijena.Value, ",", ".") & "," & Replace(nudUdioJMJ.Value, ",", ".") &
                     ",'" & Replace(txtEAN.Text, "'", "''") & "'," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") & ")"
                    myTransaction = myConnection.BeginTransaction()
                    cmd.Transaction = myTransaction
                    cmd.CommandText = str
                    cmd.ExecuteNonQuery()
                    nudGridIndex.Value = dgvPrimkaUGO.Rows.Count
                Else
                    ' The SET list rewrites quantities, prices, discount, EAN and VAT values.
                    ' IDGlave, BrStavke and IDArtikla are not part of it.
                    str = "UPDATE PrimkeS SET Kolicina = " & Replace(nudKolicinaJMJ.Value, ",", ".") & "," & _
                    "NC = " & Replace(nudCijenaJMJ.Value * (1 - nudRabat.Value / 100), ",", ".") & "," & _
                                        "FakturnaCijena = " & Replace(nudCijenaJMJ.Value, ",", ".") & "," & _
                                        "Rabat = " & Replace(nudRabat.Value, ",", ".") & "," & _
                                        "RabatIznos = " & Replace(CDec(nudKolicinaJMJ.Value * nudCijenaJMJ.Value * nudRabat.Value / 100), ",", ".") & "," & _
                                        "UnesenaKolicina = " & Replace(nudKolicina.Value, ",", ".") & "," & _
                                      "UnesenaCijena = " & Replace(nudCijena.Value, ",", ".") & "," & _
                                        "UDIOJMJ = " & Replace(nudUdioJMJ.Value, ",", ".") & "," & _
                                        "EAN ='" & Replace(txtEAN.Text, "'", "''") & "'," & _
                                        "PDVID = " & nudPDVID.Value & "," & _
                                        "PDVStopa = " & Replace(nudPDVP.Value, ",", ".") & "," & _
                                        "PDVIznos = " & Replace(nudPDV.Value, ",", ".") & _
                    "WHERE IDGlave = " & nudIDPrimke.Value & " AND BrStavke = " & nudRB.Value

                    myTransaction = myConnection.BeginTransaction()
                    cmd.Transaction = myTransaction
                    cmd.CommandText = str
                    cmd.ExecuteNonQuery()
                End If

            End If
            ' Every branch attaches a transaction to cmd before it writes, so this commit covers
            ' whichever branch ran.
            cmd.Transaction.Commit()

            ' The views are refreshed only after a successful commit, so they show the stored
            ' data.
            PrikaziPrimku()


            PrikaziStavke()

            btnNoviUnos.Enabled = True
            txtEAN.Enabled = True
            txtEAN.Select()

        Catch ex As Exception
            ' A transaction exists only once writing has begun, so a failure before that point
            ' reaches here with none. For a new receipt, the ID assigned earlier is cleared so the
            ' next save creates the header again.
            If cmd.Transaction IsNot Nothing Then
                cmd.Transaction.Rollback()
                If novaPrimka Then nudIDPrimke.Value = 0
            End If

            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4082, "SPREMANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Adds the Iznos cell of every grid row into nudZbrojStavki. An empty grid sets zero and
    ''' returns early.
    ''' </summary>
    Private Sub ZbrojiStavke()
        If dgvPrimkaUGO.RowCount = 0 Then nudZbrojStavki.Value = 0 : Exit Sub
        Dim zbroj As Decimal = 0
        For i As Integer = 0 To dgvPrimkaUGO.RowCount - 1
            zbroj += dgvPrimkaUGO.Rows(i).Cells("Iznos").Value
        Next
        nudZbrojStavki.Value = zbroj

    End Sub

End Class
