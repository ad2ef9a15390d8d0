' Edits documents stored as one header row in IzdatniceG and numbered line rows in IzdatniceS,
' linked by a composed numeric id held in nudID. Choosing cboMT, year and number loads the header
' through prikaz_glave and the lines through prikaz_stavaka, which also clears the entry fields
' and sets the next line number in nudRB. An article is found from txtEAN, a quantity is entered,
' and Enter in nudKolicina creates the header on first use, then inserts or updates the line.
' Closing rewrites each line's nc from stock data and sets the zakljuceno flag, after which line
' and header edits are refused until unlocking. The header's storno and zakljuceno flags decide
' which buttons show and what btnBriši does, and every statement runs on the shared myConnection.
Imports System.Data
Imports System.Data.sqlclient
Imports System.Threading
Imports DevExpress.XtraEditors
Public Class frm_izdatnica


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub



    ''' <summary>
    ''' Prepares an empty document: current year and date, plus the cboMT list that the number
    ''' lookups, permission gates and stock queries below all read.
    ''' </summary>
    Private Sub frm_izdatnica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dgv_izdatnica.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)
        nudGodina.Value = DateTime.Now.Year
        dtpDatum.Value = DateTime.Now
        ' Lists only MT rows linked to the current user in MTOper, while the user id 99999999
        ' makes the OR branch true for every row. The GROUP BY keeps one row per MT when a user
        ' has several MTOper links to it.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Restores the default MT from the DefMT registry setting. Val turns a missing or
        ' non-numeric setting into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    End Sub


    ''' <summary>
    ''' On Enter, resolves the typed code to an article id, fills name, unit and nc, and moves focus
    ''' on to the package quantity. Other keys do nothing here.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        Dim dt As DataTable
        Dim dt2 As DataTable
        Dim cc As String
        If e.KeyCode = Keys.Enter Then

            If txtEAN.Text = "" Then
                ' An empty code field opens the frmFindPLU picker instead of a lookup, and a
                ' returned 0 cancels without touching the other fields.
                nudIDArtikla.Value = frmFindPLU.FindPLU(2, 3, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                End If
            Else

                ' Single quotes are doubled so the value stays inside the quoted SQL literal
                ' below.
                Dim ean As String = Replace(txtEAN.Text, "'", "''")
                ' Like "*[!0-9]*" is True when the text holds any non-digit, so such codes are
                ' only searched as text in the ean table.
                If txtEAN.Text Like "*[!0-9]*" Then
                    cc = "select idartikla ID, ean sifra from ean where ean='" & ean & "'"
                Else
                    ' Digit-only input is first tried against artikli.sifra as an unquoted number,
                    ' and the T-SQL IF falls back to the ean table only when that finds nothing.
                    ' Both branches alias their columns ID and sifra so the code below reads
                    ' either result the same way.
                    cc = "if exists (select id from artikli where sifra=" & txtEAN.Text & ") select id, sifra from artikli where sifra=" & txtEAN.Text & " else select idartikla ID, ean sifra from ean where ean='" & ean & "'"
                End If
                dt2 = SelectResult(cc, Nothing, True)
                If dt2.Rows.Count = 0 Then
                    Poruka(MLString.ml_string(5520, "ARTIKL NE POSTOJI !!!"))
                    Exit Sub
                Else
                    nudIDArtikla.Value = dt2.Rows(0).Item("ID")
                    ' Replaces the typed text with the code from the matched row.
                    txtEAN.Text = dt2.Rows(0).Item("Sifra")
                End If
            End If

            ' Rows(0) assumes the article id is present in artikli. The LEFT JOIN keeps the
            ' article even without a jmj row, which is why the unit name below is prefixed with ""
            ' to turn a null into empty text.
            dt = SelectResult("Select Naziv,Nazivjmj from artikli left join jmj on artikli.jmj=jmj.IDJMJ where artikli.id = " & nudIDArtikla.Value, Nothing, True)
            txtNazivArtikla.Text = dt.Rows(0).Item("Naziv")
            txtJMJ.Text = "" & dt.Rows(0).Item("NazivJMJ")
            ' Stock is asked for the end of the chosen document day (23:59:59), so movements from
            ' that whole day count. A Nothing result leaves nc at 0.
            dt = mStanjeINCNaDanNEW(cboMT.SelectedValue,
                                    nudIDArtikla.Value,
                                    Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"),
                                    mStanjeArtikala)
            Dim nab_izn As Decimal = 0

            If IsNothing(dt) Then
                nud_nc.Value = 0
            Else


                nud_nc.Value = dt.Rows(0).Item("NC")

            End If

            nud_kolicina_pak.Focus()

        End If


    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub nudKolicina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        ' Selects up to the first 10 characters so that typing replaces the shown value instead of
        ' appending to it.
        nudKolicina.Select(0, 10)
    End Sub

    ''' <summary>
    ''' Saves the entered line on Enter. The two gates below sit before the Enter test, so they are
    ''' evaluated for every key pressed in this field.
    ''' </summary>
    Private Sub nudKolicina_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        Dim cc As String = ""
        Dim dt As DataTable = Nothing
        ' The command uses the shared myConnection, so ExecuteNonQuery below needs that connection
        ' already open.
        Dim cmd As New sqlclient.SqlCommand("", myConnection)

        If e.KeyCode = Keys.Enter Then
            ' Permission 385 is checked for a document with no header yet, and 386 once nudID
            ' holds an id.
            If nudID.Value = 0 Then
                If (Not DozvolaOK(385L, gUserID, True)) Then Exit Sub
            Else
                If (Not DozvolaOK(386L, gUserID, True)) Then Exit Sub
            End If

            ' Lines of a closed document may not change. dokument_zakljucen returns False while no
            ' header exists, so a new document passes.
            If dokument_zakljucen() = True Then
                Exit Sub
            End If
            If nudIDArtikla.Value = 0 Then Exit Sub
            If nudKolicina.Value = 0 Then Exit Sub



            ' The first saved line also creates the header.
            If nudID.Value = 0 Then
                Try
                    ' The next number is the highest broj for this MT and year plus one. ISNULL
                    ' gives 1 when none exist yet.
                    dt = SelectResult("select isnull(max(broj),0) +1 br from izdatniceG where mt=" & cboMT.SelectedValue & " and godina=" & nudGodina.Value, Nothing, True)
                    nudBroj.Value = dt.Rows(0).Item("br")

                    ' The id is MT padded to 5 digits, the last two digits of the year, a "0", and
                    ' the number padded to 10. Example: MT 12, year 2024, number 7 gives
                    ' "00012"+"24"+"0"+"0000000007" = 000122400000000007, inserted unquoted as a
                    ' number.
                    Dim mt As String = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                    Dim godina As String = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                    Dim [global] As String = "0"
                    Dim broj As String = nudBroj.Value.ToString.PadLeft(10, "0")
                    Dim id As String = mt & godina & [global] & broj

                    ' The header starts open and not cancelled (zakljuceno 0, storno 0), datumorg
                    ' takes the server time, and the note and user go in as parameters.
                    cc = "insert into IzdatniceG (id,mt,godina,broj,datum,napomena,zakljuceno,storno,userorg,datumorg,smartcommstatus) values (" & id & "," & cboMT.SelectedValue & "," _
                                                & nudGodina.Value & "," _
                                                & nudBroj.Value & ",'" _
                                                & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," _
                                                & "@napomena,0,0," _
                                                & "@userorg,getdate() ,1) "


                    cmd.CommandText = cc
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@napomena", txtNapomena.Text)
                    cmd.Parameters.AddWithValue("@userorg", gUserName)
                    cmd.ExecuteNonQuery()

                    ' nudID is set only after a successful insert, so a failed insert leaves it at
                    ' 0 and the next Enter tries again.
                    nudID.Value = id

                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message, "IzdatniceG", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If
            Try
                ' Insert or update is decided by whether a row with this id and rb exists. nudRB
                ' holds row count + 1 for a new line, or the rb of a grid row clicked for editing.
                dt = SelectResult("select count (*) uk from IzdatniceS where id=" & nudID.Value & " and rb=" & nudRB.Value, Nothing, True)

                If dt.Rows(0).Item("uk") = 0 Then
                    ' CStr follows the current culture, so commas are swapped for dots to form SQL
                    ' decimal literals; for example 2,5 becomes 2.5.
                    cc = "Insert into IzdatniceS (id,rb,idartikla,naziv_artikla,kolicina_pak,udio_jmj,kolicina,jmj,nc) values (" & nudID.Value & "," _
                                                & nudRB.Value & "," _
                                                & nudIDArtikla.Value & "," _
                                                & "@naziv_artikla," _
                                                & Replace(CStr((nud_kolicina_pak.Value)), ",", ".") & "," _
                                                & Replace(CStr((nudUdioJMJ.Value)), ",", ".") & "," _
                                                & Replace(CStr((nudKolicina.Value)), ",", ".") & "," _
                                                & "@jmj," _
                                                & Replace(CStr((nud_nc.Value)), ",", ".") & ")"
                Else
                    cc = "Update IzdatniceS set naziv_artikla = " _
                                               & "@naziv_artikla, kolicina=" _
                                               & Replace(CStr(nudKolicina.Value), ",", ".") & ", kolicina_pak=" _
                                               & Replace(CStr(nud_kolicina_pak.Value), ",", ".") & ", udio_jmj=" _
                                               & Replace(CStr(nudUdioJMJ.Value), ",", ".") & ", jmj=" _
                                               & "@jmj, nc=" _
                                               & Replace(CStr(nud_nc.Value), ",", ".") & " where id=" _
                                               & nudID.Value & " and rb =" _
                                               & nudRB.Value

                End If
                cmd.CommandText = cc
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@naziv_artikla", txtNazivArtikla.Text)
                cmd.Parameters.AddWithValue("@jmj", txtJMJ.Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "IzdatniceS", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' Reloading the lines also clears the entry fields and advances nudRB before focus
            ' returns to the code field.
            prikaz_stavaka()
            txtEAN.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the grid for nudID ordered by rb, with iznos computed as kolicina * nc, and then
    ''' resets the entry fields for a new line.
    ''' </summary>
    Public Sub prikaz_stavaka()
        dgv_izdatnica.DataSource = SelectResult("select idartikla,rb,naziv_artikla,kolicina_pak, udio_jmj, kolicina,jmj,nc,kolicina*nc iznos from izdatniceS where id=" & nudID.Value & " order by rb", Nothing, True)

        ' Row count + 1 is the next free rb only while rb runs 1..n without gaps, which the
        ' renumbering on delete keeps true.
        nudRB.Value = dgv_izdatnica.RowCount + 1
        txtEAN.Clear()
        txtNazivArtikla.Clear()
        txtJMJ.Clear()
        ' Each reset can fire the quantity handlers below. nudUdioJMJ is set to 1 last, so its
        ' handler computes nudKolicina = 0 * 1 and the amount ends at 0.
        nudKolicina.Value = 0
        nud_nab_izn.Value = 0
        nud_nc.Value = 0
        nudIDArtikla.Value = 0
        nud_kolicina_pak.Value = 0
        nudUdioJMJ.Value = 1
        ' Scrolls to the newest line when there is more than one.
        If dgv_izdatnica.RowCount > 1 Then dgv_izdatnica.FirstDisplayedScrollingRowIndex = dgv_izdatnica.RowCount - 1
        dgv_izdatnica.ClearSelection()
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Sending a Tab makes Enter move to the next control in tab order. The same pattern
            ' repeats in the other KeyDown handlers below.
            SendKeys.Send(vbTab)

        End If
    End Sub


    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        ' Selects the whole shown value so typing overwrites it.
        nudGodina.Select(0, nudGodina.Value.ToString.Length)
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)

        End If
    End Sub

    ''' <summary>
    ''' Proposes the next free number for the chosen year and MT. A changed nudBroj fires
    ''' nudBroj_ValueChanged, and since max+1 has no header yet, prikaz_glave takes its empty branch
    ''' and the form resets to a new document.
    ''' </summary>
    Private Sub nudGodina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        Dim dt As DataTable
        dt = SelectResult("select isnull(max(broj),0) +1 br from izdatniceG where godina= " & nudGodina.Value & " and mt=" & cboMT.SelectedValue, Nothing, True)
        nudBroj.Value = dt.Rows(0).Item("br")
    End Sub

    ''' <summary>
    ''' Loads the header for MT, year and number and sets the status label and button states. No
    ''' matching row means a new document with nudID 0.
    ''' </summary>
    Public Sub prikaz_glave()

        Dim dt As DataTable

        dt = SelectResult("select * from IzdatniceG where mt=" & cboMT.SelectedValue & " and godina=" & nudGodina.Value & " and Broj=" & nudBroj.Value, Nothing, True)

        If dt.Rows.Count = 0 Then
            nudID.Value = 0
            dtpDatum.Value = DateTime.Now
            txtNapomena.Text = ""
            lblStatusDok.Text = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")


            btnZakljuci.Enabled = True
            btnOtkljucaj.Visible = False
            btnBriši.Enabled = True
            btnBriši.Text = MLString.ml_string(296, "Briši")

        Else
            nudID.Value = dt.Rows(0).Item("id")
            dtpDatum.Value = dt.Rows(0).Item("Datum")
            txtNapomena.Text = dt.Rows(0).Item("Napomena")
            ' Storno is tested before zakljuceno, so a cancelled document shows as cancelled even
            ' if it is also closed.
            If dt.Rows(0).Item("Storno") = True Then
                btnBriši.Enabled = False
                lblStatusDok.Text = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")

                btnZakljuci.Enabled = False
                btnOtkljucaj.Visible = False
                ' btnBriši's text also serves as its mode, and btnBriši_Click compares against
                ' these same strings to choose delete or cancel.
                btnBriši.Text = MLString.ml_string(3335, "STORNO")
            ElseIf dt.Rows(0).Item("Zakljuceno") = True Then
                lblStatusDok.Text = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")

                btnBriši.Text = MLString.ml_string(3335, "STORNO")
                btnZakljuci.Enabled = False
                btnOtkljucaj.Visible = True
                btnBriši.Enabled = True
            Else
                lblStatusDok.Text = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")

                btnZakljuci.Enabled = True
                btnOtkljucaj.Visible = False
                btnBriši.Enabled = True
                btnBriši.Text = MLString.ml_string(296, "Briši")
            End If
        End If
        ' Rows in ambalaza_inventar with vrsta_dokumenta 6 belong to this document (the type
        ' btn_ambalaza_Click writes), and any such row turns btn_ambalaza red. btnZakljuci_Click
        ' reads that colour.
        dt = SelectResult("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=6 and id_dokumenta=" & nudID.Value, Nothing, True)
        If dt.Rows(0).Item("uk") = 0 Then
            btn_ambalaza.BackColor = btnIspis.BackColor
        Else
            btn_ambalaza.BackColor = Color.Red
        End If
        dt = Nothing
    End Sub

    Private Sub nudGodina_MarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.MarginChanged
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged

    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, nudBroj.Value.ToString.Length)
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)

        End If
    End Sub

    ''' <summary>
    ''' Every change of the number, whether typed or set in code, reloads header and lines.
    ''' ValueChanged is raised only when the value actually differs.
    ''' </summary>
    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        prikaz_glave()
        prikaz_stavaka()

    End Sub


    Private Sub dtpDatum_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    ''' <summary>
    ''' The header update button is shown only once a header exists.
    ''' </summary>
    Private Sub nudID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudID.ValueChanged
        If nudID.Value > 0 Then
            btnUpdateGlave.Visible = True
        Else
            btnUpdateGlave.Visible = False
        End If
    End Sub

    Private Sub txtNazivArtikla_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.GotFocus
        txtNazivArtikla.Select(0, txtNazivArtikla.Text.Length)
    End Sub

    Private Sub txtNazivArtikla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivArtikla.KeyDown
        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)

        End If
    End Sub

    Private Sub txtNazivArtikla_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.TextChanged

    End Sub


    Private Sub txtJMJ_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJMJ.GotFocus
        txtJMJ.Select(0, txtJMJ.Text.Length)
    End Sub


    Private Sub txtJMJ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJMJ.TextChanged


    End Sub

    ''' <summary>
    ''' Keeps pack count and amount in step with the base quantity. For example, 12 with a share of
    ''' 6 per pack gives 2 packs, and a share of 0 falls back to 1 so the division is never by zero.
    ''' </summary>
    Private Sub nudKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

        If nudUdioJMJ.Value <> 0 Then
            ' Setting the pack count fires its handler, which recomputes nudKolicina as packs *
            ' share. When the division is exact that yields the same value, no further
            ' ValueChanged is raised, and the chain stops.
            nud_kolicina_pak.Value = nudKolicina.Value / nudUdioJMJ.Value
        Else
            nud_kolicina_pak.Value = nudKolicina.Value
            nudUdioJMJ.Value = 1
        End If
        nud_nab_izn.Value = nudKolicina.Value * nud_nc.Value

    End Sub

    Private Sub dgv_izdatnica_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_izdatnica.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the entry fields for editing. Because nudRB takes that
    ''' row's rb, the next Enter in nudKolicina updates the row instead of adding one. A failure
    ''' part-way leaves the fields filled up to that point, with no message.
    ''' </summary>
    Private Sub dgv_izdatnica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_izdatnica.Click
        Dim dt As DataTable
        Try
            If dgv_izdatnica.SelectedRows.Count = 0 Then Exit Sub
            nudIDArtikla.Value = dgv_izdatnica.SelectedRows(0).Cells("id_artikla").Value
            nudRB.Value = dgv_izdatnica.SelectedRows(0).Cells("rb").Value
            txtNazivArtikla.Text = dgv_izdatnica.SelectedRows(0).Cells("naziv").Value
            txtJMJ.Text = dgv_izdatnica.SelectedRows(0).Cells("jmj").Value
            ' Each assignment can fire the quantity handlers, which recompute linked fields from
            ' whatever values are set at that moment. nudUdioJMJ is assigned last, so its handler
            ' sets the final quantity and amount.
            nudKolicina.Value = dgv_izdatnica.SelectedRows(0).Cells("kolicina").Value
            nud_nc.Value = dgv_izdatnica.SelectedRows(0).Cells("nc").Value
            nud_nab_izn.Value = dgv_izdatnica.SelectedRows(0).Cells("iznos").Value
            nud_kolicina_pak.Value = dgv_izdatnica.SelectedRows(0).Cells("kolicina_pak").Value
            nudUdioJMJ.Value = dgv_izdatnica.SelectedRows(0).Cells("udio_jmj").Value
            ' The code field is filled from artikli.sifra, with "" & turning a null into empty
            ' text.
            dt = SelectResult("select sifra from artikli where id=" & nudIDArtikla.Value, Nothing, True)
            txtEAN.Text = "" & dt.Rows(0).Item("Sifra")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Escape abandons an edit by reloading the lines. Delete removes the selected line after a
    ''' permission check, a closed-document check and a confirmation.
    ''' </summary>
    Private Sub dgv_izdatnica_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv_izdatnica.KeyDown
        Dim sql As String
        Dim cmd As SqlCommand
        If e.KeyCode = Keys.Escape Then

            prikaz_stavaka()
            txtEAN.Focus()

        ElseIf e.KeyCode = Keys.Delete Then

            If dgv_izdatnica.SelectedRows.Count = 0 Then Exit Sub
            If (Not DozvolaOK(386L, gUserID, True)) Then Exit Sub

            If dokument_zakljucen() = True Then
                Exit Sub
            End If

            If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' One batch deletes the line and moves every later rb down by one. For example,
            ' deleting rb 2 of 1..4 leaves 1, 2, 3, which keeps RowCount + 1 equal to the next
            ' free rb.
            sql = " delete from IzdatniceS where id=" & nudID.Value & " and rb=" & dgv_izdatnica.SelectedRows(0).Cells("rb").Value & "; " _
                    & "update IzdatniceS set rb = rb-1 where id=" & nudID.Value & " and rb > " & dgv_izdatnica.SelectedRows(0).Cells("rb").Value

            cmd = New SqlCommand(sql, myConnection)
            cmd.ExecuteNonQuery()
            prikaz_stavaka()
            txtEAN.Focus()


        End If
    End Sub

    Private Sub dgv_izdatnica_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_izdatnica.RowEnter

    End Sub

    Private Sub dgv_izdatnica_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_izdatnica.SelectionChanged

    End Sub


    ''' <summary>
    ''' Closes the document: refreshes nc on every line, builds the close timestamp, checks
    ''' InventuraG through PostojiInventura, and then sets the zakljuceno flag.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        Try

            Dim cmd As SqlClient.SqlCommand
            Dim rst As Boolean
            Dim datum_zbo As Date
            If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
                Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
                Exit Sub
            End If
            ' Refuses when there is no header, or when the grid is empty and btn_ambalaza is not
            ' red. A document holding only packaging rows can therefore still be closed.
            If (dgv_izdatnica.RowCount = 0 And btn_ambalaza.BackColor <> Color.Red) Or nudID.Value = 0 Then
                XtraMessageBox.Show(MLString.ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), "UUUPS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Not DozvolaOK(387L, gUserID, True) Then Exit Sub

            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            'sve idartikla će se prošetati i provjeriti zadnja NC
            'ovo je jedini način da se stavke uvijek zaključuju s ispravnom NC
            Dim Stanje As DataTable = Nothing
            ' For each distinct article, the stock at the end of the document day supplies one nc
            ' written to all lines of that article. A Nothing result writes 0.
            Dim DT2 As DataTable = SelectResult("select IDArtikla from IzdatniceS where id=" & nudID.Value & " group by IDArtikla", Nothing, True)
            Dim nab_cijena As Decimal
            cmd = New SqlClient.SqlCommand("", myConnection)
            For i As Integer = 0 To DT2.Rows.Count - 1

                Stanje = mStanjeINCNaDanNEW(cboMT.SelectedValue,
                                            DT2.Rows(i).Item("idartikla"),
                                            Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"),
                                            mStanjeArtikala)
                nab_cijena = 0
                If IsNothing(Stanje) Then
                    nab_cijena = 0
                Else
                    nab_cijena = Stanje.Rows(0).Item("NC")
                End If

                ' Replace on the Decimal first converts it with the current culture, then turns
                ' the decimal comma into a dot for SQL.
                cmd.CommandText = "update IzdatniceS" & " set nc=" & Replace(nab_cijena, ",", ".") & " " _
                    & "where id=" & nudID.Value _
                    & " and idartikla=" & DT2.Rows(i).Item("idartikla")
                ' These nc updates are written at once, so they stay in place even if the
                ' inventory check or a later step stops the close.
                cmd.ExecuteNonQuery()
            Next

            datum_zbo = ZBO_Datum(cboMT.SelectedValue)



            ' The FiskalniDan registry setting, "1" by default, chooses the date returned by
            ' ZBO_Datum for this MT; any other value uses the document date. Either way the
            ' current clock time is appended.
            rst = IIf(GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1", True, False)
            ' The date and time are joined as text and then converted to Date, so the result
            ' depends on the date text being parseable in the current culture.
            Dim dt_zaklj As Date = IIf(rst, datum_zbo & " " & Format(Now(), "HH:mm:ss"), Format(dtpDatum.Value, "yyyy-MM-dd") & " " & Format(Now(), "HH:mm:ss"))

            'PROVJERA DA LI POSTOJI INVENTURA *'
            Dim postoji As Boolean = PostojiInventura(dt_zaklj, cboMT.SelectedValue, "U")

            If postoji Then
                XtraMessageBox.Show(MLString.ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), MLString.ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' datumzaklj stores the computed timestamp while realdatumzaklj stores the server time
            ' of the actual close.
            cmd.CommandText = "Update IzdatniceG set Zakljuceno=1, datumzaklj='" _
                & Format(dt_zaklj, "yyyy-MM-dd HH:mm:ss") & "', userzaklj=" _
                & "@userzaklj, realdatumzaklj=getdate() where id=" _
                & nudID.Value

            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@userzaklj", gUserName)
            cmd.ExecuteNonQuery()

            prikaz_glave()
            prikaz_stavaka()

            Poruka(MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !"))
            btnZakljuci.Enabled = False

        Catch ex As Exception
            ' Any exception is shown as a message, and statements already executed are not undone.
            XtraMessageBox.Show(ex.Message, "uuups", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the current document's lines through rpt_izdatnica in the shared frmCR viewer,
    ''' passing company details, labels, header fields and the on-screen status as report
    ''' parameters.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        poruka_radim(False, "", "")
        Dim DTS As DataTable
        Dim cc As String
        Dim PrintCR As New rpt_izdatnica

        'select stavki
        cc = "select rb, naziv_artikla,jmj,kolicina_pak,udio_jmj,kolicina,nc,kolicina*nc iznos from IzdatniceS where id=" & nudID.Value & " order by rb"
        DTS = SelectResult(cc, Nothing, True)


        PrintCR.SetDataSource(DTS)

        frmCR.CrystalReportViewer1.ReportSource = PrintCR
        PrintCR.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        PrintCR.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        PrintCR.SetParameterValue("Tel", mTelefon)
        PrintCR.SetParameterValue("Fax", mFax)
        PrintCR.SetParameterValue("Ziro", mZiro)
        PrintCR.SetParameterValue("MB", mOIB)

        PrintCR.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
        PrintCR.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
        PrintCR.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
        PrintCR.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

        PrintCR.SetParameterValue("Dokument", "IZDATNICA ROBE")
        PrintCR.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
        PrintCR.SetParameterValue("MT", cboMT.Text)
        PrintCR.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
        PrintCR.SetParameterValue("Napomena", txtNapomena.Text)
        PrintCR.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
        PrintCR.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
        PrintCR.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
        PrintCR.SetParameterValue("Datum", dtpDatum.Value)
        PrintCR.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
        ' The footer combines the application version, machine name, Windows user and the current
        ' time.
        PrintCR.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
    End Sub

    ''' <summary>
    ''' Runs in one of two modes, chosen by the button text that prikaz_glave sets: delete for an
    ''' open document, or cancel for a closed one.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click

        Dim sql As String
        Dim cmd As SqlCommand

        If btnBriši.Text = MLString.ml_string(296, "Briši") Then


            If (Not DozvolaOK(386L, gUserID, True)) Then Exit Sub


            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4038, "BRISANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            ' Lines, packaging rows and header are removed in one batch. prikaz_glave then finds
            ' no header and resets the form to a new document.
            sql = " delete from IzdatniceS where id=" & nudID.Value & " ; " _
                    & " delete from ambalaza_inventar where vrsta_dokumenta=6 and id_dokumenta=" & nudID.Value & " ; " _
                    & " delete from IzdatniceG where id=" & nudID.Value

            cmd = New SqlCommand(sql, myConnection)
            cmd.ExecuteNonQuery()

            prikaz_glave()
            prikaz_stavaka()
            cboMT.Focus()

        ElseIf btnBriši.Text = MLString.ml_string(3335, "STORNO") Then

            ' Cancelling needs permission 388. Only the header is flagged, so the lines stay and
            ' prikaz_glave then disables the button.
            If (Not DozvolaOK(388L, gUserID, True)) Then Exit Sub


            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            sql = " update IzdatniceG set storno=1, userstorno=@userstorno, datumstorno=getdate() where id=" & nudID.Value
            cmd = New SqlCommand(sql, myConnection)
            cmd.Parameters.AddWithValue("@userstorno", gUserName)
            cmd.ExecuteNonQuery()

            prikaz_glave()
            prikaz_stavaka()
            nudBroj.Focus()

        End If

    End Sub
    ''' <summary>
    ''' Reports whether the header's zakljuceno flag is set. A missing header, including nudID 0,
    ''' counts as open, and the storno flag is not considered.
    ''' </summary>
    Private Function dokument_zakljucen() As Boolean

        Dim dt As DataTable = SelectResult("select zakljuceno from IzdatniceG where id=" & nudID.Value, Nothing, True)

        If dt.Rows.Count = 0 Then

            Return False

        Else
            If dt.Rows(0).Item("zakljuceno") = True Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Saves only the date and note of an existing open header; MT, year and number cannot change
    ''' here. It needs permission 384.
    ''' </summary>
    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        Dim sql As String
        Dim cmd As SqlCommand

        If dokument_zakljucen() = True Then
            Exit Sub
        End If
        If (Not DozvolaOK(384L, gUserID, True)) Then Exit Sub
        sql = " update IzdatniceG set datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "', " & "Napomena=@napomena where id=" & nudID.Value
        cmd = New SqlCommand(sql, myConnection)
        cmd.Parameters.AddWithValue("@napomena", txtNapomena.Text)
        cmd.ExecuteNonQuery()
        Poruka("ZAGLAVLJE AŽURIRANO !")

        prikaz_glave()
        prikaz_stavaka()
        nudBroj.Focus()

    End Sub

    ''' <summary>
    ''' After the same closed-document, database and fiscal-day gates used for line entry, it
    ''' refreshes the lines and opens frmOtpisUGOProdajniArtikli modally with Tag "3" and its
    ''' controls cleared.
    ''' </summary>
    Private Sub btnProdArtikli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdArtikli.Click
        If dokument_zakljucen() = True Then
            Exit Sub
        End If

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        txtEAN.Focus()
        nudRB.Value = dgv_izdatnica.RowCount + 1
        prikaz_stavaka()

        frmOtpisUGOProdajniArtikli.Tag = "3"
        frmOtpisUGOProdajniArtikli.BrisiKontrole()
        frmOtpisUGOProdajniArtikli.txtEAN.Focus()
        frmOtpisUGOProdajniArtikli.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reopens a closed document after permission 265, an open fiscal day and two date checks, then
    ''' calls OtkljucajIzdatnicu and reloads the form.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        Try

            If (Not DozvolaOK(265L, gUserID, True)) Then Exit Sub


            If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            Dim idOtpisa As Long = 0
            ' Assumes a header row exists for nudID. Any exception in the checks ends in the
            ' generic error message below.
            Dim dt As DataTable = SelectResult("Select Zakljuceno, Storno, DatumZaklj from IzdatniceG where ID=" & nudID.Value, Nothing, True)


            ' This counts closed, non-cancelled InventuraG rows for this MT with VrstaSkladista
            ' 'U' and VrstaInventure 1, closed at or after this document was closed. Only more
            ' than one blocks; zero or exactly one lets the unlock proceed.
            Dim dtInv As DataTable = SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='U' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " &
                                                  " and DatumZaklj >= '" & Format(dt.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)

            If dtInv.Rows.Count > 1 Then
                XtraMessageBox.Show(MLString.ml_string(7152, "POSTOJI VIŠE OD JEDNE INVENTURE !") & vbNewLine &
                                    "NEMOGUĆE OTKLJUČAVANJE", "OTKLJUČAVANJE IZDATNICE",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Provjera unutar Lock-a
            Dim dtNalog As DataTable = SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC", Nothing, True)
            If dtNalog.Rows.Count > 0 Then
                If dtNalog.Rows(0).Item("LockDatum") >= dt.Rows(0).Item("DatumZaklj") Then
                    XtraMessageBox.Show(MLString.ml_string(4774, "POSLOVNI PERIOD U KOJEM SE OTPIS NALAZI JE ZAKLJUČAN") & vbNewLine &
                                    "NEMOGUĆE OTKLJUČAVANJE", "OTKLJUČAVANJE IZDATNICE",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3367,
                            "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            If OtkljucajIzdatnicu(nudID.Value) Then Poruka("IZDATNICA USPJEŠNO OTKLJUČANA") Else Poruka("IZDATNICA NIJE USPJEŠNO OTKLJUČANA")
            dt = Nothing
            dtInv = Nothing
            dtNalog = Nothing
            prikaz_glave()
            prikaz_stavaka()

        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI OTKLJUČAVANJU IZDATNICE", "UUUPS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub nudUdioJMJ_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.GotFocus
        nudUdioJMJ.Select(0, 10)
    End Sub


    Private Sub nudUdioJMJ_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)

        End If

    End Sub

    ''' <summary>
    ''' Recomputes base quantity and amount from the pack count. For example, 3 packs with a share
    ''' of 6 give 18.
    ''' </summary>
    Private Sub nudUdioJMJ_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.ValueChanged

        nudKolicina.Value = nud_kolicina_pak.Value * nudUdioJMJ.Value
        nud_nab_izn.Value = nudKolicina.Value * nud_nc.Value
    End Sub

    Private Sub nud_kolicina_pak_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_kolicina_pak.GotFocus
        nud_kolicina_pak.Select(0, 10)
    End Sub

    Private Sub nud_kolicina_pak_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nud_kolicina_pak.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nud_kolicina_pak_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_kolicina_pak.ValueChanged

        ' Base quantity follows pack count * share. Setting it fires nudKolicina_ValueChanged,
        ' which divides back and gets the same pack count when exact.
        nudKolicina.Value = nud_kolicina_pak.Value * nudUdioJMJ.Value
        nud_nab_izn.Value = nudKolicina.Value * nud_nc.Value

    End Sub

    Private Sub nud_nc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_nc.ValueChanged
    End Sub

    ''' <summary>
    ''' Applies the form colour from postavi_boje and sets the DevExpress localizer after the
    ''' designer controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    ''' <summary>
    ''' Replaces this document's packaging rows (vrsta_dokumenta 6) with the rows chosen in the
    ''' selection dialog, creating the header first when none exists.
    ''' </summary>
    Private Sub btn_ambalaza_Click(sender As Object, e As EventArgs) Handles btn_ambalaza.Click
        Dim odabir As DataTable = frm_odabir_ambalaze.odabir_ambalaze(6, 1, nudID.Value)

        ' A cancelled dialog or a document whose close button is disabled (closed or cancelled)
        ' exits, so the dialog's choice is discarded.
        If IsNothing(odabir) Or btnZakljuci.Enabled = False Then Exit Sub


        poruka_radim(False, "", "")
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Dim dt As DataTable = Nothing
        Dim cc As String = ""


        Dim Tran_proces As SqlClient.SqlTransaction = Nothing
        Dim dt_sql As New DataTable
        Dim stari_id As Decimal = nudID.Value

        Try
            ' Prices per chosen row are fetched before any transaction, and ReDim Preserve grows
            ' both arrays to one slot per row. With zero rows the arrays keep their single slot
            ' unused.
            Dim nab_cijene() As Decimal = {0}
            Dim MPC() As Decimal = {0}
            For i As Integer = 0 To odabir.Rows.Count - 1
                ReDim Preserve nab_cijene(i)
                ReDim Preserve MPC(i)
                dt = Daj_trg_cijene(cboMT.SelectedValue, odabir.Rows(i).Item("id"), Date.MinValue)
                If dt Is Nothing Then
                    nab_cijene(i) = 0
                    MPC(i) = 0
                Else
                    nab_cijene(i) = dt.Rows(0).Item("NC")
                    MPC(i) = dt.Rows(0).Item("MPC")
                End If
            Next

            ' The header is created as in the line-entry path, but inside the transaction, so a
            ' later failure also rolls the insert back.
            If nudID.Value = 0 Then
                dt = SelectResult("select isnull(max(broj),0) +1 br from izdatniceG where mt=" & cboMT.SelectedValue & " and godina=" & nudGodina.Value, Nothing, True)
                nudBroj.Value = dt.Rows(0).Item("br")

                Dim mt As String = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                Dim godina As String = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                Dim [global] As String = "0"
                Dim broj As String = nudBroj.Value.ToString.PadLeft(10, "0")
                Dim id As String = mt & godina & [global] & broj

                cc = "insert into IzdatniceG (id,mt,godina,broj,datum,napomena,zakljuceno,storno,userorg,datumorg,smartcommstatus) values (" & id & "," & cboMT.SelectedValue & "," _
                                            & nudGodina.Value & "," _
                                            & nudBroj.Value & ",'" _
                                            & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," _
                                            & "@napomena,0,0," _
                                            & "@userorg,getdate() ,1) "

                Tran_proces = myConnection.BeginTransaction
                cmd.Transaction = Tran_proces
                cmd.CommandText = cc
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@napomena", txtNapomena.Text)
                cmd.Parameters.AddWithValue("@userorg", gUserName)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                ' nudID is set before commit. If a later step fails and rolls back, the catch
                ' restores the previous value.
                nudID.Value = id

            Else
                Tran_proces = myConnection.BeginTransaction
                cmd.Transaction = Tran_proces
            End If

            ' Existing packaging rows are deleted before the new ones are inserted. A selection
            ' with zero rows therefore clears them all.
            cmd.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=6 and id_dokumenta=" & nudID.Value
            cmd.ExecuteNonQuery()

            For i As Integer = 0 To odabir.Rows.Count - 1
                ' Each row is written with vrsta_artikla 1, and culture commas are turned into
                ' dots in all numeric values.
                cmd.CommandText = "Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, vrsta_artikla," _
                    & "ulaz,izlaz,nc,pdv_id,pdv_stopa,mpc) values (6," & nudID.Value & "," & odabir.Rows(i).Item("id") & ",1," _
                    & Replace(odabir.Rows(i).Item("ulaz"), ",", ".") & "," _
                    & Replace(odabir.Rows(i).Item("izlaz"), ",", ".") & "," _
                    & Replace(nab_cijene(i), ",", ".") & "," _
                    & Replace(odabir.Rows(i).Item("pdv_id"), ",", ".") & "," _
                    & Replace(odabir.Rows(i).Item("pdv_stopa"), ",", ".") & "," _
                    & Replace(MPC(i), ",", ".") & ")"
                cmd.ExecuteNonQuery()
            Next
            ' Commits through cmd.Transaction, which is the same object as Tran_proces in both
            ' branches above.
            cmd.Transaction.Commit()
            poruka_radim(True, "", "")
            btn_ambalaza.BackColor = Color.Red
        Catch ex As Exception
            poruka_radim(True, "", "")
            Try
                ' Tran_proces is still Nothing when the failure happens in the price loop, and the
                ' inner Try ignores the resulting exception.
                Tran_proces.Rollback()
            Catch ex1 As Exception

            End Try
            nudID.Value = stari_id
            XtraMessageBox.Show(ex.Message, "ambalaza_inventar", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub nud_nab_izn_ValueChanged(sender As Object, e As EventArgs) Handles nud_nab_izn.ValueChanged

    End Sub
End Class
