' A modal picker lets the user search either active articles of four kinds or predefined messages
' by name, pick one row, and set up to five printer numbers. FindPLU loads the grid, shows the
' form as a dialog and, once it closes, packs the selected row's ID and the five printer values
' into one string. Every closing path sets mbCancel before calling Close, and FindPLU reads that
' flag to choose between that string and an empty one. Typing in the search box reruns the same
' query FindPLU used, picked by the checkbox.
Imports DevExpress.XtraEditors

Public Class frmFindPLUOtvaranjeStola


    ''' <summary>
    ''' FindPLU sets this to True before showing the dialog, so closing the form in a way none of
    ''' these handlers catch counts as cancel. Only Enter, a double click and an Odaberi click that
    ''' passes the checks clear it.
    ''' </summary>
    Private mbCancel As Boolean
    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus


    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        ' Up and Down move focus into the grid so results can be browsed from the keyboard. Enter
        ' accepts whichever grid row is currently selected.
        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) Then
            dgv.Select()
        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            mbCancel = False
            Me.Close()
        End If
    End Sub
    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus


    End Sub

    Private Sub txtInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        If chkPredef.Checked = False Then
            ' Single quotes are doubled before the text goes into the LIKE pattern, so input such
            ' as O'Neil stays inside the SQL string literal. The typed text is matched anywhere in
            ' the name.
            dgv.DataSource() = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & txtInput.Text.Replace("'", "''") & "%') and Aktivan = 1 and (Vrsta=9 or Vrsta=93 or Vrsta=0 or Vrsta=1) ORDER BY Naziv", Nothing, True)
        Else
            dgv.DataSource() = SelectResult("Select ID,Poruka as Naziv from PredefPoruke where (Poruka like '%" & txtInput.Text.Replace("'", "''") & "%') ORDER BY Naziv", Nothing, True)
        End If


    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the grid from also acting on Enter, such as moving to the
            ' next row, before the form closes.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            txtInput.Select()
        End If
    End Sub

    Private Sub frmFindPLUOtvaranjeStola_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            txtInput.Select()
        End If
    End Sub

    Private Sub frmFindPLUOtvaranjeStola_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        Dim P1 As Integer
        Dim P2 As Integer
        Dim P3 As Integer
        Dim P4 As Integer
        Dim P5 As Integer
        P1 = nudPrinter1.Value
        P2 = nudPrinter2.Value
        P3 = nudPrinter3.Value
        P4 = nudPrinter4.Value
        P5 = nudPrinter5.Value

        ' Each printer is compared with the other four. Zero is exempt, so several printers may
        ' stay at 0, but two equal non-zero values are rejected and the form stays open. For
        ' example, 1,0,0,2,1 fails here because P1 equals P5, while 1,2,0,0,0 passes.
        If (P1 = nudPrinter2.Value Or P1 = nudPrinter3.Value Or P1 = nudPrinter4.Value Or P1 = nudPrinter5.Value) And P1 <> 0 Then
            XtraMessageBox.Show(ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf (P2 = nudPrinter1.Value Or P2 = nudPrinter3.Value Or P2 = nudPrinter4.Value Or P2 = nudPrinter5.Value) And P2 <> 0 Then
            XtraMessageBox.Show(ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf (P3 = nudPrinter1.Value Or P3 = nudPrinter2.Value Or P3 = nudPrinter4.Value Or P3 = nudPrinter5.Value) And P3 <> 0 Then
            XtraMessageBox.Show(ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf (P4 = nudPrinter1.Value Or P4 = nudPrinter2.Value Or P4 = nudPrinter3.Value Or P4 = nudPrinter5.Value) And P4 <> 0 Then
            XtraMessageBox.Show(ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf (P5 = nudPrinter1.Value Or P5 = nudPrinter2.Value Or P5 = nudPrinter3.Value Or P5 = nudPrinter4.Value) And P5 <> 0 Then
            XtraMessageBox.Show(ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            mbCancel = False
            Me.Close()
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    Public Function FindPLU(ByVal PredefPoruka As Boolean) As String

        ' Setting the checkbox makes later typing in txtInput query the same table as this first
        ' load.
        chkPredef.Checked = PredefPoruka
        If PredefPoruka = True Then
            dgv.DataSource() = SelectResult("Select ID,Poruka as Naziv from PredefPoruke where (Poruka like '%" & txtInput.Text.Replace("'", "''") & "%') ORDER BY Naziv", Nothing, True)
        Else
            dgv.DataSource() = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & txtInput.Text.Replace("'", "''") & "%') and Aktivan = 1 and (Vrsta=9 or Vrsta=93 or Vrsta=0 or Vrsta=1) ORDER BY Naziv", Nothing, True)
        End If

        ' Cancel is the default until a handler confirms a choice.
        mbCancel = True
        ' Any exception raised while the dialog runs is discarded, and the outcome then rests on
        ' whatever mbCancel holds.
        Try
            Me.ShowDialog()
        Catch ex As Exception
        End Try

        If mbCancel = False Then
            ' An accepted close with no rows in the grid returns the same empty string as a
            ' cancel.
            If dgv.Rows.Count = 0 Then Return ""

            ' The result has the form "ID;p1,p2,p3,p4,p5". For example, ID 42 with printers
            ' 1,3,0,0,0 gives "42;1,3,0,0,0". This line assumes the grid has a selected row.
            FindPLU = dgv.SelectedRows(0).Cells("ID").Value & ";" & nudPrinter1.Value & "," & nudPrinter2.Value & "," & nudPrinter3.Value & "," & nudPrinter4.Value & "," & nudPrinter5.Value
        Else
            FindPLU = ""
        End If
        Me.Close()

    End Function

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so creating this form switches message
        ' box texts to MsgBoxLocalizer for the whole application.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

End Class
