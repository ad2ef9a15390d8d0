''' <summary>
''' Shows a modal dialog with five percentage inputs and reduces them to one equivalent discount,
''' applying each percentage to whatever remains after the ones before it. IzracunajRabat opens the
''' form with ShowDialog, which blocks until a close path runs. The cancel button and Escape set the
''' shared cancel flag before closing, and the select button clears it. After the dialog returns,
''' the function reads that flag to choose between the compound result and zero. Each input selects
''' its whole text on focus so typing replaces the old value, and Enter moves on to the next control
''' as Tab would.
''' </summary>
Public Class frmRabatNaRabat

    ''' <summary>
    ''' Set only by the close handlers and read after ShowDialog returns. Closing the window any
    ''' other way leaves it unchanged, which is False on first use, so the discounts are then
    ''' computed.
    ''' </summary>
    Private mbCancel As Boolean

    ''' <summary>
    ''' Returns the combined discount as a percentage, not a multiplier. Discounts of 10 and 20 give
    ''' 28, not 30.
    ''' </summary>
    Public Function IzracunajRabat() As Decimal
        IzracunajRabat = 0

        Try
            ' An exception from showing the dialog is caught and dropped, so the flag and the
            ' current input values still decide the result.
            Call ShowDialog()
        Catch ex As Exception

        End Try

        If mbCancel = False Then
            Dim dblIznosAfterRab1 As New Decimal
            dblIznosAfterRab1 = 0

            ' Starting from a base of 100 makes the remainder, and so the result, a percentage of
            ' the original amount. A zero in any input multiplies by 1 and leaves the remainder
            ' unchanged.
            dblIznosAfterRab1 = 100 * (1 - (nudRab1.Value / 100))
            dblIznosAfterRab1 = dblIznosAfterRab1 * (1 - (nudRab2.Value / 100))
            dblIznosAfterRab1 = dblIznosAfterRab1 * (1 - (nudRab3.Value / 100))
            dblIznosAfterRab1 = dblIznosAfterRab1 * (1 - (nudRab4.Value / 100))
            dblIznosAfterRab1 = dblIznosAfterRab1 * (1 - (nudRab5.Value / 100))

            ' Traced for 10 and 20 with the rest zero: 100 becomes 90, then 72, so 100 - 72 = 28.
            IzracunajRabat = 100 - dblIznosAfterRab1
        Else
            IzracunajRabat = 0
        End If
    End Function

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' The flag must be set before Close, because IzracunajRabat reads it once ShowDialog
        ' returns.
        mbCancel = True
        Me.Close()

    End Sub

    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        ' Clearing the flag here makes a second use of the same form instance compute again after
        ' an earlier cancel.
        mbCancel = False
        Me.Close()

    End Sub

    Private Sub nudRab1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab1.GotFocus

        ' Selecting the full text means the first typed digit replaces the shown value instead of
        ' being inserted into it.
        nudRab1.Select(0, Len(nudRab1.Text))


    End Sub

    Private Sub nudRab1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRab1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Sending a Tab keystroke moves focus to the next control in tab order, so Enter steps
            ' through the five inputs.
            SendKeys.Send("" & vbTab)

        End If
    End Sub

    Private Sub nudRab1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab1.LostFocus


    End Sub

    Private Sub nudRab1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRab1.ValueChanged


    End Sub

    Private Sub nudRab2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab2.GotFocus

        nudRab2.Select(0, Len(nudRab2.Text))


    End Sub

    Private Sub nudRab2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRab2.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("" & vbTab)

        End If
    End Sub

    Private Sub nudRab2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab2.LostFocus


    End Sub

    Private Sub nudRab2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRab2.ValueChanged


    End Sub

    Private Sub nudRab3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab3.GotFocus

        nudRab3.Select(0, Len(nudRab3.Text))

    End Sub

    Private Sub nudRab3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRab3.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("" & vbTab)

        End If
    End Sub

    Private Sub nudRab3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab3.LostFocus


    End Sub

    Private Sub nudRab3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRab3.ValueChanged


    End Sub

    Private Sub nudRab4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab4.GotFocus

        nudRab4.Select(0, Len(nudRab4.Text))



    End Sub

    Private Sub nudRab4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRab4.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("" & vbTab)


        End If
    End Sub

    Private Sub nudRab4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudRab4.KeyPress


    End Sub

    Private Sub nudRab4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab4.LostFocus


    End Sub

    Private Sub nudRab4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRab4.ValueChanged


    End Sub

    Private Sub nudRab5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab5.GotFocus

        nudRab5.Select(0, Len(nudRab5.Text))


    End Sub

    Private Sub nudRab5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRab5.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("" & vbTab)

        End If
    End Sub

    Private Sub nudRab5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRab5.LostFocus


    End Sub

    Private Sub nudRab5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRab5.ValueChanged


    End Sub

    Private Sub frmRabatNaRabat_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated and Load both put the caret in the first input with its text selected, so
        ' entry can start at once.
        nudRab1.Select(0, Len(nudRab1.Text))
        nudRab1.Focus()

    End Sub

    Private Sub frmRabatNaRabat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape follows the same path as the cancel button, so the function returns 0.
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            mbCancel = True
            Me.Close()

        End If
    End Sub

    Private Sub frmRabatNaRabat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        nudRab1.Select(0, Len(nudRab1.Text))
        nudRab1.Focus()
    End Sub
End Class
