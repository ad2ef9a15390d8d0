''' <summary>
''' A modal dialog for choosing up to five printer numbers for the table-opening printout.
''' FindPrinteri loads a comma-separated list into five numeric fields, shows the form, and returns
''' the edited list, or an empty string when the user backs out. mbCancel carries the outcome
''' between the button handlers and FindPrinteri. Only a confirm that passes the duplicate check
''' clears it.
''' </summary>
Public Class frmOtvaranjeStolovaPrinteri
    Dim mbCancel As Boolean
    ''' <summary>
    ''' Any value may repeat if it is zero, but a nonzero value may appear only once. For 2,0,0,3,2
    ''' the first check fails because field 1 equals field 5. For 0,0,1,2,3 all five checks pass.
    ''' </summary>
    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        Dim iPrinter1 As Integer = nudPrinter1.Value
        Dim iPrinter2 As Integer = nudPrinter2.Value
        Dim iPrinter3 As Integer = nudPrinter3.Value
        Dim iPrinter4 As Integer = nudPrinter4.Value
        Dim iPrinter5 As Integer = nudPrinter5.Value

        ' Each field is compared with the other four. The nesting stops at the first duplicate, so
        ' only one message is shown and the dialog stays open.
        If (iPrinter1 = nudPrinter2.Value Or iPrinter1 = nudPrinter3.Value Or iPrinter1 = nudPrinter4.Value Or iPrinter1 = nudPrinter5.Value) And iPrinter1 <> 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), MLString.ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If (iPrinter2 = nudPrinter1.Value Or iPrinter2 = nudPrinter3.Value Or iPrinter2 = nudPrinter4.Value Or iPrinter2 = nudPrinter5.Value) And iPrinter2 <> 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), MLString.ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If (iPrinter3 = nudPrinter1.Value Or iPrinter3 = nudPrinter2.Value Or iPrinter3 = nudPrinter4.Value Or iPrinter3 = nudPrinter5.Value) And iPrinter3 <> 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), MLString.ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If (iPrinter4 = nudPrinter1.Value Or iPrinter4 = nudPrinter2.Value Or iPrinter4 = nudPrinter3.Value Or iPrinter4 = nudPrinter5.Value) And iPrinter4 <> 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), MLString.ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        If (iPrinter5 = nudPrinter1.Value Or iPrinter5 = nudPrinter2.Value Or iPrinter5 = nudPrinter3.Value Or iPrinter5 = nudPrinter4.Value) And iPrinter5 <> 0 Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3820, "NE MOŽETE ODABRATI DVA ISTA PRINTERA ZA ISPIS OTVARANJA STOLA"), MLString.ml_string(3821, "KRIVI UNOS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            ' Clearing the flag before closing is what makes FindPrinteri return
                            ' the field values instead of an empty string.
                            mbCancel = False
                            Me.Close()

                        End If

                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub
    Public Function FindPrinteri(ByVal Printeri As String) As String
        ' Expects at least five comma-separated entries; any beyond the fifth are ignored.
        Dim pom_array(4)
        pom_array = Split(Printeri, ",")
        nudPrinter1.Value = pom_array(0)
        nudPrinter2.Value = pom_array(1)
        nudPrinter3.Value = pom_array(2)
        nudPrinter4.Value = pom_array(3)
        nudPrinter5.Value = pom_array(4)
        ' Reset before showing, so closing the window any way other than a valid confirm counts as
        ' cancelled.
        mbCancel = True
        ' An exception while the dialog is shown is swallowed.
        Try : Me.ShowDialog() : Catch ex As Exception : End Try

        If Not mbCancel Then

            ' For example, fields 1,0,2,0,0 give "1,0,2,0,0".
            FindPrinteri = nudPrinter1.Value & "," & nudPrinter2.Value & "," & nudPrinter3.Value & "," & nudPrinter4.Value & "," & nudPrinter5.Value

        Else

            FindPrinteri = ""


        End If
        Me.Close()


    End Function
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared setting, so this replaces the message localizer for every
        ' DevExpress control, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
