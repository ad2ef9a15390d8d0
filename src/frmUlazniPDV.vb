' Shows a modal dialog for entering the input VAT breakdown of a receipt document: one row per
' rate with base and tax in table PrimkePretPorez, a return fee stored as a row with rate -1, and
' the payment due date in PrimkeG. UlazniPDV is the entry point; it fills the editors and grid
' from the database, shows the form, and after the form closes turns the grid into a DataTable or
' returns Nothing. While the dialog is open, pressing Enter in the tax, fee or date editor writes
' straight to the database, reloads the grid and calls Kontrola. Kontrola sums the grid and
' colours the gross label green when the sum matches the gross amount. The labels lblID and
' lblVrsta carry the document ID and type from UlazniPDV to every handler, and mbCancel carries
' the user's choice back to it.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Public Class frmUlazniPDV
    ''' <summary>
    ''' Set True by the cancel button and False by the save button; UlazniPDV reads it after
    ''' ShowDialog returns to decide between the grid table and Nothing. Closing the window without
    ''' either button leaves whatever value it already had.
    ''' </summary>
    Private mbCancel As Boolean

#Region "Metode"

    ''' <summary>
    ''' Prepares the editors for document IDDokumenta, binds its stored rate rows to the grid and
    ''' blocks in ShowDialog until the form closes. It returns Nothing for any VrstaDokumenta other
    ''' than 1, after a load error, on cancel, or when the grid is empty. Otherwise it returns a
    ''' table named "dt" with one Decimal row per grid row. PartnerID is used only to compute a
    ''' fallback due date, and BruttoIznos only for display and the Kontrola check.
    ''' </summary>
    Public Function UlazniPDV(ByVal VrstaDokumenta As Integer, ByVal IDDokumenta As Long, ByVal BruttoIznos As Single, ByVal DatumDokumenta As Date, ByVal PartnerID As Long) As DataTable
        Dim dt As DataTable = Nothing
        Dim dtNaknada As New DataTable
        Dim strSQL As String = ""

        'Provjera povratne naknade
        dtNaknada = SelectResult("Select * from PrimkePretPorez where ID=" & IDDokumenta & " and Stopa=-1", Nothing, True)
        ' An existing rate -1 row holds the return fee in its Osnovica column; with no such row,
        ' the fee editor starts at zero.
        If dtNaknada.Rows.Count = 0 Then
            nudPovratnaNaknada.Value = 0
        Else
            nudPovratnaNaknada.Value = dtNaknada.Rows(0)("Osnovica")
        End If

        'Odredivanje datuma dospijeca
        dtNaknada = SelectResult("Select DatumDospijecaRacuna from PrimkeG where ID=" & IDDokumenta, Nothing, True)
        ' A stored due date wins; when the receipt row is missing or its date is NULL, the date is
        ' computed from the partner's Odgoda instead.
        If dtNaknada.Rows.Count = 0 OrElse IsDBNull(dtNaknada.Rows(0)("DatumDospijecaRacuna")) Then
            Dim dtOdgoda = SelectResult("select Adresar.Odgoda from Adresar where ID = " & PartnerID, Nothing, True)
            If dtOdgoda.Rows.Count = 0 Then
                ' The partner was not found, so the picker gets a fixed early date from
                ' DateSerial.
                dtpDatum.Value = DateSerial(1900, 1, 1)
            Else
                ' Odgoda is a number of days added to the document date; a value of 30 gives
                ' DatumDokumenta plus 30 days.
                dtpDatum.Value = DateAdd(DateInterval.Day, dtOdgoda.Rows(0)("Odgoda"), DatumDokumenta)
            End If
        Else
            dtpDatum.Value = dtNaknada.Rows(0)("DatumDospijecaRacuna")
        End If

        ' Resets the rate editors to a 25 percent rate with zero base and tax, the same state the
        ' Enter handlers restore after each save.
        nudStopa.Value = 25
        Me.nudOsnovica.Value = 0
        Me.nudPorez.Value = 0

        ' These labels keep the document ID and type for the event handlers, which build their SQL
        ' from the label text.
        lblID.Text = IDDokumenta
        lblVrsta.Text = VrstaDokumenta
        ' The gross amount is kept only as formatted text; Kontrola parses it back with CDec for
        ' its comparison.
        lblBrutto.Text = Format(BruttoIznos, "#,##0.00")

        ' Only document type 1 has SQL here; any other type returns Nothing before the dialog is
        ' shown. As a result, the handlers see type 1 whenever the dialog is opened through this
        ' method.
        Select Case VrstaDokumenta
            Case 1
                ' Ordering by Stopa puts the fee row (rate -1) before the real rates.
                strSQL = "SELECT Stopa, Osnovica, Porez from PrimkePretPorez where ID=" & IDDokumenta & "  order by Stopa"
            Case Else
                Return Nothing
        End Select

        dt = SelectResult(strSQL, Nothing, True)
        dt = Nothing
        Try
            ' The grid is bound to a fresh query result, and Kontrola colours the gross label
            ' before the user sees the form.
            DataGridView1.DataSource = SelectResult(strSQL, Nothing, True)
            Kontrola()
            ' ShowDialog returns only after the form closes; everything after it reads the state
            ' the buttons or keys left behind.
            Me.ShowDialog()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        ' When mbCancel is False the grid already mirrors the database, because each Enter handler
        ' wrote its change before reloading.
        If Not mbCancel Then
            ' Provjera koliko ima stopa
            If DataGridView1.Rows.Count = 0 Then Exit Function

            ' Priprema DataTable
            Dim dt1 As New DataTable("dt")
            ' The columns are typed Decimal so the caller gets numbers rather than the grid's cell
            ' objects.
            Dim colStopa As New DataColumn("Stopa", GetType(Decimal))
            Dim colOsnovica As New DataColumn("Osnovica", GetType(Decimal))
            Dim colPorez As New DataColumn("Porez", GetType(Decimal))
            dt1.Columns.Add(colStopa)
            dt1.Columns.Add(colOsnovica)
            dt1.Columns.Add(colPorez)
            Dim rw As DataRow
            ' Every grid row is copied, including the fee row with rate -1, so callers see the fee
            ' alongside the rates.
            For i As Integer = 0 To DataGridView1.RowCount - 1
                rw = dt1.NewRow
                rw("Stopa") = DataGridView1.Rows(i).Cells("Stopa").Value
                rw("Osnovica") = DataGridView1.Rows(i).Cells("Osnovica").Value
                rw("Porez") = DataGridView1.Rows(i).Cells("Porez").Value
                dt1.Rows.Add(rw)
            Next
            Return dt1
        Else
            Return Nothing
        End If



    End Function

    ''' <summary>
    ''' Sums Osnovica plus Porez over every grid row, fee row included, shows the total in lblukupno
    ''' and compares it to the gross label after rounding both to two decimals. Example: rows
    ''' 25/1000/250 and -1/20/0 give 1270. With a gross of 1,270.00 both labels turn green; with
    ''' 1,250.00 they turn red.
    ''' </summary>
    Public Sub Kontrola()
        '' kontrola 

        Dim sngTmp As Decimal = 0
        For ib As Integer = 0 To DataGridView1.RowCount - 1
            sngTmp = sngTmp + DataGridView1.Rows(ib).Cells("Osnovica").Value + DataGridView1.Rows(ib).Cells("Porez").Value
        Next

        lblukupno.Text = Format(sngTmp, "#,##0.00")

        ' Rounding to cents keeps differences below one cent, such as 1270.004 against 1270.00,
        ' from being flagged.
        If Math.Round(sngTmp, 2) <> Math.Round(CDec(lblBrutto.Text), 2) Then
            lblBrutto.ForeColor = Color.Red
            Label4.ForeColor = Color.Red
        Else
            lblBrutto.ForeColor = Color.Green
            Label4.ForeColor = Color.Green
        End If

    End Sub

#End Region

#Region "Kontrole"
    ''' <summary>
    ''' Marks the dialog as cancelled so UlazniPDV returns Nothing; rows already written by the
    ''' Enter handlers stay in the database.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes only the fee row and the due date, because the rate rows were written earlier by
    ''' nudPorez_KeyDown. Unlike the Enter handlers, this replaces the fee row even when the fee is
    ''' zero, leaving a rate -1 row with base 0.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        Dim tmpCommand As New SqlCommand("", myConnection)
        ' A CommandTimeout of zero lets the commands wait without a time limit.
        tmpCommand.CommandTimeout = 0
        Dim sSQL As String = ""

        Try

            ' Deletes any earlier rate -1 row before inserting the new one, so the fee is replaced
            ' rather than added. Replace turns a comma decimal separator into the dot the SQL text
            ' needs, so 12,50 becomes 12.50.
            sSQL = "Delete from PrimkePretPorez where Stopa=-1 and ID=" & lblID.Text & ";Insert into PrimkePretPorez (ID,Stopa,Osnovica,Porez) values(" & lblID.Text & ",-1," & Replace(nudPovratnaNaknada.Value, ",", ".") & ",0)"
            tmpCommand.CommandText = sSQL
            tmpCommand.ExecuteNonQuery()

            'Zapis datuma dospijeca
            sSQL = "Update PrimkeG SET DatumDospijecaRacuna='" & Format(dtpDatum.Value, "yyyy-MM-dd 00:00:00") & "' where ID=" & lblID.Text
            ' The time part is written as midnight, so only the picked day is stored.
            tmpCommand.CommandText = sSQL
            tmpCommand.ExecuteNonQuery()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An error leaves mbCancel unchanged and the form open.
            Exit Sub
        End Try

        ' The result is treated as saved once the statements above have run.
        mbCancel = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' F5 saves and Escape cancels by calling the button handlers directly.
    ''' </summary>
    Private Sub frmUlazniPDV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            btnSpremi_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            btnOdustani_Click(sender, e)
        End If
    End Sub

    Private Sub frmUlazniPDV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nudPorez.Focus()

    End Sub

    ''' <summary>
    ''' Highlights the editor and selects its first ten characters so that typing replaces the shown
    ''' value.
    ''' </summary>
    Private Sub nudPorez_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPorez.GotFocus
        nudPorez.BackColor = Color.Yellow
        nudPorez.Select(0, 10)
    End Sub

    ''' <summary>
    ''' Enter with a nonzero base, tax or fee saves the current rate. It updates the row with the
    ''' same ID and rate when one exists and otherwise inserts it, then replaces the fee row when
    ''' the fee is nonzero and always rewrites the due date. Enter with all three at zero just moves
    ''' focus on, like Tab.
    ''' </summary>
    Private Sub nudPorez_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPorez.KeyDown
        If e.KeyCode = Keys.Enter And (nudOsnovica.Value <> 0 Or nudPorez.Value <> 0 Or nudPovratnaNaknada.Value <> 0) Then
            Dim dt As DataTable = Nothing
            Dim strSQLSelect As String = ""
            Dim strSQLInsert As String = ""
            Dim strSQLUpdate As String = ""
            Dim strPovratnaNaknadaInsert As String = ""
            Dim strSQLDatum As String = ""

            Try
                Select Case lblVrsta.Text
                    Case "1"
                        ' The rate is part of the lookup key, so entering an already stored rate
                        ' overwrites its base and tax instead of adding a second row.
                        strSQLSelect = "Select * from PrimkePretporez where ID=" & lblID.Text & " and Stopa=" & Replace(nudStopa.Value, ",", ".")
                        strSQLInsert = "Insert into PrimkePretPorez (ID,Stopa,Osnovica,Porez) values(" & lblID.Text & "," & Replace(nudStopa.Value, ",", ".") & "," & Replace(nudOsnovica.Value, ",", ".") & "," & Replace(nudPorez.Value, ",", ".") & ")"
                        strSQLUpdate = "Update PrimkePretPorez Set Osnovica=" & Replace(nudOsnovica.Value, ",", ".") & ", Porez= " & Replace(nudPorez.Value, ",", ".") & " where ID=" & lblID.Text & " and Stopa=" & Replace(nudStopa.Value, ",", ".")
                        strPovratnaNaknadaInsert = "Delete from PrimkePretPorez where Stopa=-1 and ID=" & lblID.Text & ";Insert into PrimkePretPorez (ID,Stopa,Osnovica,Porez) values(" & lblID.Text & ",-1," & Replace(nudPovratnaNaknada.Value, ",", ".") & ",0)"
                        strSQLDatum = "Update PrimkeG SET DatumDospijecaRacuna='" & Format(dtpDatum.Value, "yyyy-MM-dd 00:00:00") & "' where ID=" & lblID.Text
                End Select

                dt = SelectResult(strSQLSelect, Nothing, True)
                Dim myCommand As New SqlCommand("", myConnection)
                ' Both branches run the fee and date statements in the same order; only the first
                ' statement differs.
                If dt.Rows.Count = 0 Then
                    myCommand.CommandText = strSQLInsert
                    myCommand.ExecuteNonQuery()
                    If nudPovratnaNaknada.Value <> 0 Then
                        myCommand.CommandText = strPovratnaNaknadaInsert
                        myCommand.ExecuteNonQuery()
                    End If
                    'Zapis datuma dospijeca
                    myCommand.CommandText = strSQLDatum
                    myCommand.ExecuteNonQuery()
                Else
                    myCommand.CommandText = strSQLUpdate
                    myCommand.ExecuteNonQuery()
                    If nudPovratnaNaknada.Value <> 0 Then
                        myCommand.CommandText = strPovratnaNaknadaInsert
                        myCommand.ExecuteNonQuery()
                    End If
                    'Zapis datuma dospijeca
                    myCommand.CommandText = strSQLDatum
                    myCommand.ExecuteNonQuery()
                End If

                ' After saving, the editors return to the 25 percent starting state and focus goes
                ' back to the rate for the next entry.
                nudStopa.Value = 25
                Me.nudOsnovica.Value = 0
                Me.nudPorez.Value = 0

                Select Case lblVrsta.Text
                    Case "1"
                        ' This reload has no ORDER BY, so the row order can differ from the
                        ' initial load.
                        DataGridView1.DataSource = SelectResult("select Stopa,Osnovica,Porez from PrimkePretPorez where ID=" & lblID.Text, Nothing, True)
                        Kontrola()
                End Select

                nudStopa.Focus()
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        ElseIf e.KeyCode = Keys.Enter Then
            ' SendKeys posts a Tab keystroke, which moves focus to the next control in tab order.
            System.Windows.Forms.SendKeys.Send(ChrW(Keys.Tab))
        End If


    End Sub

    Private Sub nudPorez_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPorez.LostFocus



    End Sub

    Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPorez.ValueChanged


    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    ''' <summary>
    ''' Loads the selected row into the editors for editing. For the fee row (negative rate) the
    ''' base also goes into the fee editor; otherwise the fee editor is cleared. The due date is
    ''' then re-read, and a NULL date leaves the picker unchanged.
    ''' </summary>
    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        If DataGridView1.RowCount = 0 Then Exit Sub
        If DataGridView1.SelectedRows(0).Cells("Stopa").Value < 0 Then
            nudStopa.Value = DataGridView1.SelectedRows(0).Cells("Stopa").Value
            nudOsnovica.Value = DataGridView1.SelectedRows(0).Cells("Osnovica").Value
            nudPorez.Value = DataGridView1.SelectedRows(0).Cells("Porez").Value

            nudPovratnaNaknada.Value = DataGridView1.SelectedRows(0).Cells("Osnovica").Value
        Else
            nudStopa.Value = DataGridView1.SelectedRows(0).Cells("Stopa").Value
            nudOsnovica.Value = DataGridView1.SelectedRows(0).Cells("Osnovica").Value
            nudPorez.Value = DataGridView1.SelectedRows(0).Cells("Porez").Value
            nudPovratnaNaknada.Value = 0
        End If

        'Određivanje datuma dospijeća
        Dim dt As DataTable = Nothing
        dt = SelectResult("Select DatumDospijecaRacuna from PrimkeG where ID=" & lblID.Text, Nothing, True)
        If dt.Rows.Count = 0 Then
            ' A missing receipt row gives the same fixed early date used in UlazniPDV.
            dtpDatum.Value = DateSerial(1900, 1, 1)
        ElseIf Not IsDBNull(dt.Rows(0)("DatumDospijecaRacuna")) Then
            dtpDatum.Value = dt.Rows(0)("DatumDospijecaRacuna")
        End If
    End Sub
    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        ' Delete removes every row of this document with the selected row's rate, so selecting the
        ' fee row deletes the stored fee.
        If e.KeyCode = Keys.Delete AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Dim myCommand As New SqlCommand("", myConnection)
            Dim sSQL As String = ""
            Try
                Select Case lblVrsta.Text
                    Case "1"
                        ' The delete uses the rate of the highlighted row.
                        sSQL = "Delete from PrimkePretPorez where ID=" & lblID.Text & " and Stopa=" & Replace(DataGridView1.SelectedRows(0).Cells("Stopa").Value, ",", ".")
                End Select

                myCommand.CommandText = sSQL
                myCommand.ExecuteNonQuery()

                Select Case lblVrsta.Text
                    Case "1"
                        ' This reload includes the fee row, so the check below still counts
                        ' the fee.
                        DataGridView1.DataSource = SelectResult("select Stopa,Osnovica,Porez from PrimkePretPorez where ID=" & lblID.Text & " order by Stopa", Nothing, True)
                        Kontrola()
                End Select

            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub


    Private Sub nudOsnovica_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOsnovica.GotFocus
        nudOsnovica.BackColor = Color.Yellow
        nudOsnovica.Select(0, 10)


    End Sub

    ''' <summary>
    ''' Enter acts as Tab; leaving this editor recomputes the tax in nudOsnovica_LostFocus.
    ''' </summary>
    Private Sub nudOsnovica_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudOsnovica.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(ChrW(Keys.Tab))
        End If

    End Sub

    ''' <summary>
    ''' Proposes the tax from base and rate, so a base of 200 at 25 percent gives 50. Any tax typed
    ''' earlier is overwritten each time the base editor loses focus.
    ''' </summary>
    Private Sub nudOsnovica_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOsnovica.LostFocus
        nudPorez.Value = (nudOsnovica.Value * nudStopa.Value) / 100
    End Sub

    Private Sub nudOsnovica_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOsnovica.ValueChanged


    End Sub


    Private Sub nudStopa_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStopa.GotFocus
        nudStopa.BackColor = Color.Yellow
        nudStopa.Select(0, 10)


    End Sub

    Private Sub nudStopa_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles nudStopa.Invalidated


    End Sub


    ''' <summary>
    ''' Enter acts as Tab here as well.
    ''' </summary>
    Private Sub nudStopa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudStopa.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(ChrW(Keys.Tab))
        End If

    End Sub

    Private Sub nudStopa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudStopa.LostFocus


    End Sub

    Private Sub nudStopa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStopa.ValueChanged

    End Sub

#End Region


    Private Sub nudPovratnaNaknada_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPovratnaNaknada.GotFocus
        nudPovratnaNaknada.BackColor = Color.Yellow
        nudPovratnaNaknada.Select(0, 10)
    End Sub
    ''' <summary>
    ''' Enter saves only the fee. A nonzero fee replaces the rate -1 row, while a zero fee writes
    ''' nothing, so an existing fee row stays until it is deleted from the grid or overwritten by
    ''' the save button.
    ''' </summary>
    Private Sub nudPovratnaNaknada_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPovratnaNaknada.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim sSQL As String = ""

            Try

                Select Case lblVrsta.Text
                    Case "1"
                        sSQL = "Delete from PrimkePretPorez where Stopa=-1 and ID=" & lblID.Text & ";Insert into PrimkePretPorez (ID,Stopa,Osnovica,Porez) values(" & lblID.Text & ",-1," & Replace(nudPovratnaNaknada.Value, ",", ".") & ",0)"
                End Select

                Dim tmpCommand As New SqlCommand("", myConnection)


                If nudPovratnaNaknada.Value <> 0 Then
                    tmpCommand.CommandText = sSQL
                    tmpCommand.ExecuteNonQuery()
                End If

                nudStopa.Value = 25
                Me.nudOsnovica.Value = 0
                Me.nudPorez.Value = 0
                ' Unlike the other Enter handlers, this one also clears the fee editor after
                ' saving.
                Me.nudPovratnaNaknada.Value = 0

                Select Case lblVrsta.Text
                    Case "1"
                        DataGridView1.DataSource = SelectResult("select Stopa,Osnovica,Porez from PrimkePretPorez where ID=" & lblID.Text & "  order by Stopa", Nothing, True)
                        Kontrola()
                End Select

                nudStopa.Focus()
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub
    Private Sub nudPovratnaNaknada_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPovratnaNaknada.LostFocus

    End Sub

    Private Sub nudPovratnaNaknada_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPovratnaNaknada.ValueChanged

    End Sub

    ''' <summary>
    ''' Enter writes only the picked due date, then resets the rate editors and reloads the grid
    ''' like the other Enter handlers.
    ''' </summary>
    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim sSQL As String = ""

            Try

                Select Case lblVrsta.Text
                    Case "1"
                        sSQL = "Update PrimkeG SET DatumDospijecaRacuna='" & Format(dtpDatum.Value, "yyyy-MM-dd 00:00:00") & "' where ID=" & lblID.Text
                End Select

                Dim tmpCommand As New SqlCommand("", myConnection)
                tmpCommand.CommandText = sSQL
                tmpCommand.ExecuteNonQuery()

                nudStopa.Value = 25
                Me.nudOsnovica.Value = 0
                Me.nudPorez.Value = 0

                Select Case lblVrsta.Text
                    Case "1"
                        ' This reload includes the fee row as well.
                        DataGridView1.DataSource = SelectResult("select Stopa,Osnovica,Porez from PrimkePretPorez where ID=" & lblID.Text & " order by Stopa", Nothing, True)
                        Kontrola()
                End Select

                nudStopa.Focus()
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    ''' <summary>
    ''' Builds the designer controls before applying the colour from postavi_boje, which receives
    ''' the form itself.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is a shared DevExpress setting, so the MsgBoxLocalizer applies to
        ' DevExpress editors across the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
