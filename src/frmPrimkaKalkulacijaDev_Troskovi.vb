' Maintains the additional cost lines of one costing document, whose ID is held in nudIDKalk, in
' table KalkulacijeT, and under some settings copies each line into PrimkeT as well. Loading fills
' the VAT-rate combo and calls Prikaz, which reloads the grid, sums the local amounts into
' nudUkIznosTroska, proposes the next RB and caches the document's MT in mMT. Clicking a grid row
' copies it into the edit fields. Leaving the amount fields derives the local amount from currency
' amount times rate, and then the VAT contained in it. btnSpremi inserts or updates the line keyed
' by ID and RB, then calls Prikaz again; closing pushes the total back to nudZavisniTroskovi on
' two other forms.
Imports System.Data.SqlClient

Public Class frmPrimkaKalkulacijaDev_Troskovi

    ''' <summary>
    ''' MT value read from KalkulacijeG by Prikaz; btnSpremi uses it as the key into
    ''' DictPostavkeRadaMT, so it stays 0 until Prikaz finds the document's header row.
    ''' </summary>
    Private mMT As Int64 = 0

    ''' <summary>
    ''' Cancel still writes the current total back to both calling forms before closing, so lines
    ''' already saved are reflected there even without another save; the Escape handler below does
    ''' the same and must be kept in step.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        frmKalkulacijaTrg.nudZavisniTroskovi.Value = Me.nudUkIznosTroska.Value
        frmPrimkaKalkulacijaDev.nudZavisniTroskovi.Value = Me.nudUkIznosTroska.Value
        Me.Close()
    End Sub

    Private Sub txtNazivTroska_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivTroska.GotFocus
        ' Selecting the whole text on focus makes typed input replace the old value instead of
        ' appending to it.
        Me.txtNazivTroska.Select(0, Len(Me.txtNazivTroska.Text))
    End Sub

    Private Sub txtNazivTroska_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivTroska.KeyDown
        ' Enter is turned into Tab so data entry moves to the next control in tab order; the other
        ' editors use the same pattern.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudIznosValuta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosValuta.GotFocus
        Me.nudIznosValuta.Select(0, Len(Me.nudIznosValuta.Text))
    End Sub

    Private Sub nudIznosValuta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosValuta.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudIznosValuta_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosValuta.LocationChanged

    End Sub

    Private Sub nudIznosValuta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosValuta.LostFocus
        ' The local amount is recalculated only when a currency amount was entered, so leaving it
        ' at 0 keeps a local amount typed directly; for example 100 at rate 7.5 gives 750 in
        ' nudIznosKn.
        If nudIznosValuta.Value <> 0 Then
            nudIznosKn.Value = nudIznosValuta.Value * nudTecaj.Value
        End If

    End Sub

    Private Sub nudIznosKn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosKn.GotFocus
        nudIznosKn.Select(0, Len(Me.nudIznosKn.Text))
    End Sub

    Private Sub nudIznosKn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosKn.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub frmPrimkaKalkulacijaDev_Troskovi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape behaves exactly like btnOdustani: total pushed to both forms, then close.
        If e.KeyCode = Keys.Escape Then
            frmKalkulacijaTrg.nudZavisniTroskovi.Value = Me.nudUkIznosTroska.Value
            frmPrimkaKalkulacijaDev.nudZavisniTroskovi.Value = Me.nudUkIznosTroska.Value
            Me.Close()
        End If
    End Sub

    Private Sub frmPrimkaKalkulacijaDev_Troskovi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim DT As DataTable
            ' Rates are ordered by Stopa; the combo shows Stopa but its value is ID, which
            ' btnSpremi stores as PDVID, while the displayed text is stored as StopaPDV and used
            ' by IzracunajPDV.
            DT = modSmartOffice.SelectResult("Select * from PoreziPDV order by Stopa", Nothing, True)
            Me.cboPDV.DataSource = DT
            Me.cboPDV.DisplayMember = "Stopa"
            Me.cboPDV.ValueMember = "ID"
            ' A failure to preselect is ignored here, while a failure to load the rates shows the
            ' message; Prikaz runs in both cases.
            Try
                If Me.cboPDV.Items.Count > 0 Then
                    Me.cboPDV.SelectedValue = 4
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5373, "GREŠKA PRI UČITAVANJU POREZA"), MLString.ml_string(5374, "TROŠKOVI DEVIZNE PRIMKE I KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Prikaz()
    End Sub

    Public Sub Prikaz()
        Try
            ' The column names selected here are the ones read later by the summing loop and by
            ' dgTroskovi_Click, so renaming one in the query breaks those lookups.
            Me.dgTroskovi.DataSource = modSmartOffice.SelectResult("Select RB, NazivTroska, IznosKn, IznosValuta, PDVID, StopaPDV, IznosPDV from KalkulacijeT where ID=" & Me.nudIDKalk.Value & " order by RB", Nothing, True)

            Dim ukIznos As Decimal = 0
            ' Sums IznosKn over all grid rows, e.g. lines of 200 and 50.5 give 250.5; any
            ' exception in this method is swallowed, so the later steps such as RB and mMT are
            ' then silently skipped.
            For i As Integer = 0 To Me.dgTroskovi.Rows.Count - 1
                ukIznos = ukIznos + Me.dgTroskovi.Rows(i).Cells("IznosKn").Value
            Next

            Me.nudUkIznosTroska.Value = ukIznos
            Me.dgTroskovi.ClearSelection()
            ' Proposes row count plus one, e.g. 3 lines give RB 4; btnSpremi treats an RB that
            ' already exists as an update, so this number leads to an insert only when no line
            ' with that RB is present.
            Me.nudRB.Value = Me.dgTroskovi.Rows.Count + 1

            Dim dt As DataTable = modSmartOffice.SelectResult("Select MT from KalkulacijeG where ID=" & Me.nudIDKalk.Value, Nothing, True)
            ' With no header row, mMT keeps its previous value.
            If dt.Rows.Count > 0 Then
                Me.mMT = dt.Rows(0).Item("MT")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgTroskovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgTroskovi.Click
        Try
            ' Loading the selected row, including its RB, makes the next save update that line
            ' instead of inserting; with no selected row SelectedRows(0) throws and the empty
            ' Catch leaves the fields unchanged from that point on.
            Me.txtNazivTroska.Text = Me.dgTroskovi.SelectedRows(0).Cells("NazivTroska").Value
            Me.nudRB.Value = Me.dgTroskovi.SelectedRows(0).Cells("RB").Value
            Me.nudIznosValuta.Value = Me.dgTroskovi.SelectedRows(0).Cells("IznosValuta").Value
            Me.nudIznosKn.Value = Me.dgTroskovi.SelectedRows(0).Cells("IznosKn").Value
            Me.nudIznosPDV.Value = Me.dgTroskovi.SelectedRows(0).Cells("IznosPDV").Value
            Me.cboPDV.SelectedValue = Me.dgTroskovi.SelectedRows(0).Cells("PDVID").Value
            ' Focus goes to the rate combo so the Enter-to-Tab chain restarts there.
            Me.cboPDV.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub nudRB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRB.GotFocus

    End Sub

    Private Sub nudRB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRB.ValueChanged

    End Sub

    Private Sub txtNazivTroska_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivTroska.LostFocus

    End Sub

    Private Sub txtNazivTroska_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivTroska.TextChanged

    End Sub

    Private Sub cboPDV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPDV.GotFocus

    End Sub

    Private Sub cboPDV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPDV.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboPDV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPDV.LostFocus

    End Sub

    Private Sub cboPDV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPDV.SelectedIndexChanged

    End Sub

    Private Sub nudIznosValuta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosValuta.ValueChanged

    End Sub

    Private Sub IzracunajPDV()
        Try
            Dim iznosPDV As Decimal = 0
            ' Extracts the VAT contained in a gross amount as amount times rate/100 divided by 1
            ' plus rate/100; for example 125 at rate 25 gives 125 × 0.25 / 1.25 = 25. The rate
            ' comes from the combo's displayed text, so empty or non-numeric text raises and shows
            ' the message, leaving nudIznosPDV unchanged.
            iznosPDV = nudIznosKn.Value * (Convert.ToDecimal(Replace(cboPDV.Text, ",", ".") / 100) / (1 + Convert.ToDecimal(Replace(cboPDV.Text, ",", ".")) / 100))
            Me.nudIznosPDV.Value = iznosPDV
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5375, "GREŠKA PRI IZRAČUNU PDV-a"), MLString.ml_string(5376, "DEVIZNA PRIMKE I KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub nudIznosKn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosKn.LostFocus
        ' Only this event recalculates VAT, so a value set into nudIznosKn by
        ' nudIznosValuta_LostFocus changes VAT only once nudIznosKn itself gains and loses focus.
        Call IzracunajPDV()
    End Sub

    Private Sub nudIznosKn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosKn.ValueChanged

    End Sub

    Private Sub nudIznosPDV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosPDV.GotFocus
        Me.nudIznosPDV.Select(0, Len(Me.nudIznosPDV.Text))
    End Sub

    Private Sub nudIznosPDV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosPDV.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudIznosPDV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosPDV.LostFocus

    End Sub

    Private Sub nudIznosPDV_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosPDV.ValueChanged

    End Sub

    Private Sub dgTroskovi_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTroskovi.CellContentClick

    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        Dim sSQL As String = ""
        Dim DT As DataTable

        ' Whether a line with this ID and RB already exists decides between the INSERT and UPDATE
        ' branches.
        DT = modSmartOffice.SelectResult("Select * from KalkulacijeT where ID=" & Me.nudIDKalk.Value & " and RB=" & Me.nudRB.Value, Nothing, True)
        If DT.Rows.Count = 0 Then
            ' With remote connections the per-MT setting found through mMT decides whether PrimkeT
            ' is written too; otherwise a locally stored setting equal to "1" decides it. The four
            ' branches differ only in that, so a column change must be made in all of them.
            If modSmartOffice.OvaBaza.ImaUdaljeneKonekcije Then
                If modSmartOffice.DictPostavkeRadaMT(Me.mMT).MT_PRIMKAKALKULACIJA Then
                    ' Numbers are written as literals with commas replaced by periods, so a
                    ' decimal-comma culture's 12,5 becomes 12.5; the name goes in through the
                    ' @NazivTroska parameter. PDVID falls back to 0 with no selected rate and
                    ' StopaPDV to 0 with empty combo text; the PrimkeT row gets no IznosValuta.
                    sSQL = "INSERT INTO KalkulacijeT (ID,RB,NazivTroska,IznosKn,IznosValuta,PDVID,StopaPDV,IznosPDV) values(" & Me.nudIDKalk.Value & "," & Me.nudRB.Value & ",@NazivTroska," & Replace(Me.nudIznosKn.Value, ",", ".") & "," & Replace(Me.nudIznosValuta.Value, ",", ".") & "," & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & Replace(Me.nudIznosPDV.Value, ",", ".") & ") ; " & "INSERT INTO PrimkeT (ID,RB,NazivTroska,IznosKn,PDVID,StopaPDV,IznosPDV) values(" & Me.nudIDKalk.Value & "," & Me.nudRB.Value & ",@NazivTroska," & Replace(Me.nudIznosKn.Value, ",", ".") & "," & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & Replace(Me.nudIznosPDV.Value, ",", ".") & ")"
                Else
                    sSQL = "INSERT INTO KalkulacijeT (ID,RB,NazivTroska,IznosKn,IznosValuta,PDVID,StopaPDV,IznosPDV) values(" & Me.nudIDKalk.Value & "," & Me.nudRB.Value & ",@NazivTroska," & Replace(Me.nudIznosKn.Value, ",", ".") & "," & Replace(Me.nudIznosValuta.Value, ",", ".") & "," & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & Replace(Me.nudIznosPDV.Value, ",", ".") & ")"
                End If
            Else
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    sSQL = "INSERT INTO KalkulacijeT (ID,RB,NazivTroska,IznosKn,IznosValuta,PDVID,StopaPDV,IznosPDV) values(" & Me.nudIDKalk.Value & "," & Me.nudRB.Value & ",@NazivTroska," & Replace(Me.nudIznosKn.Value, ",", ".") & "," & Replace(Me.nudIznosValuta.Value, ",", ".") & "," & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & Replace(Me.nudIznosPDV.Value, ",", ".") & ") ; " & "INSERT INTO PrimkeT (ID,RB,NazivTroska,IznosKn,PDVID,StopaPDV,IznosPDV) values(" & Me.nudIDKalk.Value & "," & Me.nudRB.Value & ",@NazivTroska," & Replace(Me.nudIznosKn.Value, ",", ".") & "," & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & Replace(Me.nudIznosPDV.Value, ",", ".") & ")"
                Else
                    sSQL = "INSERT INTO KalkulacijeT (ID,RB,NazivTroska,IznosKn,IznosValuta,PDVID,StopaPDV,IznosPDV) values(" & Me.nudIDKalk.Value & "," & Me.nudRB.Value & ",@NazivTroska," & Replace(Me.nudIznosKn.Value, ",", ".") & "," & Replace(Me.nudIznosValuta.Value, ",", ".") & "," & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & Replace(Me.nudIznosPDV.Value, ",", ".") & ")"
                End If
            End If

        Else
            If modSmartOffice.OvaBaza.ImaUdaljeneKonekcije Then
                If modSmartOffice.DictPostavkeRadaMT(Me.mMT).MT_PRIMKAKALKULACIJA Then
                    ' Both UPDATEs match by the same ID and RB, so KalkulacijeT and PrimkeT lines
                    ' must keep the same numbering for the copy to stay in step.
                    sSQL = " UPDATE KalkulacijeT set " & "NazivTroska=@NazivTroska," & "IznosKn=" & Replace(Me.nudIznosKn.Value, ",", ".") & "," & "IznosValuta=" & Replace(Me.nudIznosValuta.Value, ",", ".") & "," & "PDVID=" & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & "StopaPDV=" & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & "IznosPDV=" & Replace(Me.nudIznosPDV.Value, ",", ".") & " where ID=" & Me.nudIDKalk.Value & " and RB=" & Me.nudRB.Value & " ; " & " UPDATE PrimkeT set " & "NazivTroska=@NazivTroska," & "IznosKn=" & Replace(Me.nudIznosKn.Value, ",", ".") & "," & "PDVID=" & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & "StopaPDV=" & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & "IznosPDV=" & Replace(Me.nudIznosPDV.Value, ",", ".") & " where ID=" & Me.nudIDKalk.Value & " and RB=" & Me.nudRB.Value
                Else
                    sSQL = " UPDATE KalkulacijeT set " & "NazivTroska=@NazivTroska," & "IznosKn=" & Replace(Me.nudIznosKn.Value, ",", ".") & "," & "IznosValuta=" & Replace(Me.nudIznosValuta.Value, ",", ".") & "," & "PDVID=" & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & "StopaPDV=" & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & "IznosPDV=" & Replace(Me.nudIznosPDV.Value, ",", ".") & " where ID=" & Me.nudIDKalk.Value & " and RB=" & Me.nudRB.Value
                End If
            Else
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    sSQL = " UPDATE KalkulacijeT set " & "NazivTroska=@NazivTroska," & "IznosKn=" & Replace(Me.nudIznosKn.Value, ",", ".") & "," & "IznosValuta=" & Replace(Me.nudIznosValuta.Value, ",", ".") & "," & "PDVID=" & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & "StopaPDV=" & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & "IznosPDV=" & Replace(Me.nudIznosPDV.Value, ",", ".") & " where ID=" & Me.nudIDKalk.Value & " and RB=" & Me.nudRB.Value & " ; " & " UPDATE PrimkeT set " & "NazivTroska=@NazivTroska," & "IznosKn=" & Replace(Me.nudIznosKn.Value, ",", ".") & "," & "PDVID=" & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & "StopaPDV=" & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & "IznosPDV=" & Replace(Me.nudIznosPDV.Value, ",", ".") & " where ID=" & Me.nudIDKalk.Value & " and RB=" & Me.nudRB.Value
                Else
                    sSQL = " UPDATE KalkulacijeT set " & "NazivTroska=@NazivTroska," & "IznosKn=" & Replace(Me.nudIznosKn.Value, ",", ".") & "," & "IznosValuta=" & Replace(Me.nudIznosValuta.Value, ",", ".") & "," & "PDVID=" & IIf(Not IsNothing(Me.cboPDV.SelectedValue), Me.cboPDV.SelectedValue, 0) & "," & "StopaPDV=" & IIf(Me.cboPDV.Text = "", 0, Replace(Me.cboPDV.Text, ",", ".")) & "," & "IznosPDV=" & Replace(Me.nudIznosPDV.Value, ",", ".") & " where ID=" & Me.nudIDKalk.Value & " and RB=" & Me.nudRB.Value
                End If
            End If


        End If

        ' Runs on the shared myConnection, which SqlCommand requires to be open; there is no Try
        ' here, so a failed statement propagates out of the click handler and Prikaz and the
        ' clearing below do not run.
        Dim sqlCmd As New SqlCommand("", myConnection)
        sqlCmd.CommandText = sSQL
        sqlCmd.Parameters.AddWithValue("@NazivTroska", Me.txtNazivTroska.Text)
        sqlCmd.ExecuteNonQuery()
        ' Reloads the grid, the total and the next RB after the write.
        Me.Prikaz()

        ' Only the name and amounts are cleared; nudIznosPDV and the rate stay, and nudRB keeps
        ' the next number set by Prikaz, so the following save inserts a new line.
        Me.txtNazivTroska.Text = ""
        Me.nudIznosKn.Value = 0
        Me.nudIznosValuta.Value = 0
        Me.cboPDV.Focus()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        'Activate the MsgBoxTranslator
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
