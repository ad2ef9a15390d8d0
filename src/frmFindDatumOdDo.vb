''' <summary>
''' A modal dialog for choosing a date range, which starts on the first and last days of the current
''' month. FindPeriod shows the form and waits for it to close. The choose and cancel buttons set
''' mbCancel and close the form, and FindPeriod then reads the flag to return "start;end" or an
''' empty string.
''' </summary>
Public Class frmFindDatumOdDo

#Region "Definicije privatnih varijabli"
    ''' <summary>
    ''' FindPeriod reads this after ShowDialog returns, to decide which result to give.
    ''' </summary>
    Private mbCancel As Boolean
#End Region

#Region "Konstruktor forme"
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
#End Region

#Region "Dogadjaji forme"

    Private Sub frmFindDatumOdDo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' Date.DaysInMonth gives the last day, so a 30-day month ends on day 30 and February
        ' follows leap years.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub


    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

#End Region

#Region "Javne funkcije forme"

    Public Function FindPeriod() As String
        Try
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception
            ' An exception while showing is swallowed, and mbCancel is still True, so the result
            ' is "".
            Exit Try
        End Try
        ' mbCancel is set before the dialog opens and only the choose button clears it, so any
        ' other way of closing the dialog returns "".
        If mbCancel <> True Then
            ' Concatenation turns each date into culture-formatted text, including its time part.
            Return dtpDatumOd.Value & ";" & dtpDatumDo.Value
        Else
            Return ""
        End If

    End Function

#End Region

#Region "Privatne funkcije forme"

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter works like Tab and moves focus to the next control.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged

    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged

    End Sub

#End Region

End Class
