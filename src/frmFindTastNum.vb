' A modal numeric keypad that asks for one number and returns it as a Decimal. FindTastNum sets
' the prompt, shows the form and, after it closes, parses the text box. Digit and comma buttons
' append to the text box, and the backspace button empties it. OK, Enter, the cancel button and
' Escape each set the shared mbCancel flag before closing, because FindTastNum reads that flag
' only after ShowDialog returns.
Imports DevExpress.XtraReports
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports System.Drawing.Font

Public Class frmFindTastNum
    ''' <summary>
    ''' True means the dialog closed without a confirmed entry, and FindTastNum then returns 0.
    ''' </summary>
    Private mbCancel As Boolean

    Private Sub btn1_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn1.Click
        txtBroj.Text = txtBroj.Text & "1"
    End Sub

    Private Sub btn2_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn2.Click
        txtBroj.Text = txtBroj.Text & "2"
    End Sub

    Private Sub brn3_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn3.Click
        txtBroj.Text = txtBroj.Text & "3"
    End Sub

    Private Sub btn4_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn4.Click
        txtBroj.Text = txtBroj.Text & "4"
    End Sub

    Private Sub btn5_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn5.Click
        txtBroj.Text = txtBroj.Text & "5"
    End Sub

    Private Sub btn6_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn6.Click
        txtBroj.Text = txtBroj.Text & "6"
    End Sub

    Private Sub btn7_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn7.Click
        txtBroj.Text = txtBroj.Text & "7"
    End Sub

    Private Sub btn8_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn8.Click
        txtBroj.Text = txtBroj.Text & "8"
    End Sub

    Private Sub btn9_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn9.Click
        txtBroj.Text = txtBroj.Text & "9"
    End Sub

    Private Sub btn0_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn0.Click
        txtBroj.Text = txtBroj.Text & "0"
    End Sub

    ''' <summary>
    ''' Empties the whole entry rather than removing the last character.
    ''' </summary>
    Private Sub btnBackspace_Click(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBackspace.Click
        txtBroj.Clear()
    End Sub

    Private Sub frmFindTastNum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape counts as a cancel, so FindTastNum returns 0.
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 both on cancel and on a confirmed empty entry, so a caller cannot tell them apart.
    ''' On text that is not numeric, it shows a message and leaves the result unassigned, so the
    ''' caller also gets 0.
    ''' </summary>
    Public Function FindTastNum(ByVal Natpis As String) As Decimal


        Try
            lblNatpis.Text = Natpis
            ' Preset to True so that any close other than OK or Enter, such as the window's close
            ' box, counts as a cancel.
            mbCancel = True
            Me.ShowDialog()
        Catch objException As Exception

        End Try

        ' The dialog has already closed here, so this branch works only on the text left in
        ' txtBroj.
        If mbCancel = False Then

            If Len(txtBroj.Text) > 0 AndAlso Not IsNumeric(txtBroj.Text) Then
                Poruka(ml_string(3821, "KRIVI UNOS"))
                Application.DoEvents()
                txtBroj.SelectAll()
                txtBroj.Focus()
            ElseIf Len(txtBroj.Text) = 0 Then
                FindTastNum = 0
            Else
                ' A typed point becomes a comma to match the comma button, e.g. "12.5" becomes
                ' "12,5". The parse reads the comma as the decimal separator.
                FindTastNum = Convert.ToDecimal(Replace(txtBroj.Text, ".", ","), New System.Globalization.NumberFormatInfo With {.NumberDecimalSeparator = ",", .NumberGroupSeparator = "."})
            End If
        Else
            FindTastNum = 0
        End If

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOK.Click
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    Private Sub frmFindTastNum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Clearing on Shown means an entry from an earlier showing of the same instance does not carry
    ''' over.
    ''' </summary>
    Private Sub frmFindTastNum_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtBroj.Clear()
    End Sub

    ''' <summary>
    ''' Appends the comma that the parse in FindTastNum treats as the decimal separator.
    ''' </summary>
    Private Sub btnZarez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZarez.Click
        txtBroj.Text = txtBroj.Text & ","
    End Sub

    Private Sub txtBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBroj.KeyDown
        ' Enter in the text box confirms the entry the same way the OK button does.
        If e.KeyCode = Keys.Enter Then
            mbCancel = False
            Me.Close()
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is static, so this replaces the localizer for all DevExpress editors in
        ' the process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
