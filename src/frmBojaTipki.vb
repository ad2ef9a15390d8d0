''' <summary>
''' Lets the user pick one of sixteen preset button color schemes in a modal dialog and returns that
''' scheme as text. A caller invokes boja_tipke, which shows the form and waits. Each numbered
''' button's click handler records its number in mTipka, clears mbCancel and closes the form, while
''' btnOdustani sets mbCancel instead. Once the dialog closes, boja_tipke reads those two fields and
''' returns the chosen button's own BackColor and ForeColor, so the palette is whatever colors the
''' buttons carry.
''' </summary>
Public Class frmBojaTipki
    ''' <summary>
    ''' Set to True only by btnOdustani and to False by every color button. Nothing resets it when
    ''' boja_tipke starts, so on a reused instance it keeps its value from the previous showing.
    ''' </summary>
    Dim mbCancel As Boolean
    ''' <summary>
    ''' Zero means no color button was clicked. The values 1 to 16 name the button whose click
    ''' stored them, and the Select in boja_tipke relies on that match.
    ''' </summary>
    Dim mTipka As Integer = 0

    ''' <summary>
    ''' Every color handler follows this pattern: store the button's number, clear the cancel flag
    ''' and close. The Close call is what lets ShowDialog in boja_tipke return.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        mTipka = 1
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        mTipka = 2
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        mTipka = 3
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        mTipka = 4
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        mTipka = 5
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        mTipka = 6
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        mTipka = 7
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        mTipka = 8
        mbCancel = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The number stored comes from the button's name, not from the handler's position in the file,
    ''' so the reversed order of handlers 16 to 9 has no effect.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        mTipka = 16
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        mTipka = 15
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        mTipka = 14
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        mTipka = 13
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        mTipka = 12
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        mTipka = 11
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        mTipka = 10
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        mTipka = 9
        mbCancel = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the back and fore colors as signed ARGB integers joined by a semicolon. For example,
    ''' a white background with black text gives "-1;-16777216", because opaque colors have the
    ''' alpha byte set and so read as negative Int32 values.
    ''' </summary>
    Public Function boja_tipke() As String
        ' ShowDialog blocks until a handler calls Close, so both fields are read only after the
        ' user has acted.
        Me.ShowDialog()
        If Not mbCancel Then

            ' Maps the stored number back to the same button and reads that button's current
            ' colors at return time.
            Select Case mTipka
                Case 1
                    Return Button1.BackColor.ToArgb().ToString + ";" + Button1.ForeColor.ToArgb().ToString
                Case 2
                    Return Button2.BackColor.ToArgb().ToString + ";" + Button2.ForeColor.ToArgb().ToString
                Case 3
                    Return Button3.BackColor.ToArgb().ToString + ";" + Button3.ForeColor.ToArgb().ToString
                Case 4
                    Return Button4.BackColor.ToArgb().ToString + ";" + Button4.ForeColor.ToArgb().ToString
                Case 5
                    Return Button5.BackColor.ToArgb().ToString + ";" + Button5.ForeColor.ToArgb().ToString
                Case 6
                    Return Button6.BackColor.ToArgb().ToString + ";" + Button6.ForeColor.ToArgb().ToString
                Case 7
                    Return Button7.BackColor.ToArgb().ToString + ";" + Button7.ForeColor.ToArgb().ToString
                Case 8
                    Return Button8.BackColor.ToArgb().ToString + ";" + Button8.ForeColor.ToArgb().ToString
                Case 9
                    Return Button9.BackColor.ToArgb().ToString + ";" + Button9.ForeColor.ToArgb().ToString
                Case 10
                    Return Button10.BackColor.ToArgb().ToString + ";" + Button10.ForeColor.ToArgb().ToString
                Case 11
                    Return Button11.BackColor.ToArgb().ToString + ";" + Button11.ForeColor.ToArgb().ToString
                Case 12
                    Return Button12.BackColor.ToArgb().ToString + ";" + Button12.ForeColor.ToArgb().ToString
                Case 13
                    Return Button13.BackColor.ToArgb().ToString + ";" + Button13.ForeColor.ToArgb().ToString
                Case 14
                    Return Button14.BackColor.ToArgb().ToString + ";" + Button14.ForeColor.ToArgb().ToString
                Case 15
                    Return Button15.BackColor.ToArgb().ToString + ";" + Button15.ForeColor.ToArgb().ToString
                Case 16
                    Return Button16.BackColor.ToArgb().ToString + ";" + Button16.ForeColor.ToArgb().ToString
                ' Reached when mTipka is still 0, for example when a fresh instance is closed from
                ' the title bar without any button being clicked.
                Case Else
                    Return ""
            End Select
        Else
            ' A cancel yields the same empty string as closing without a choice, so callers cannot
            ' tell the two apart.
            Return ""
        End If

    End Function

    Private Sub frmBojaTipki_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Sets the flag that makes boja_tipke return an empty string, whatever mTipka holds from
    ''' earlier.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub
End Class
