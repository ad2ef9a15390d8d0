''' <summary>
''' Modal picker that returns an integer chosen on nudPorez: FiscalPhonePorez shows the form, Shown
''' resets the spinner to 1, and each button sets it to 1 or 2 and closes the form.
''' </summary>
Public Class frmFiscalPhonePorez

    ''' <summary>
    ''' Defaults to False; while True, FiscalPhonePorez returns 1 without reading nudPorez.
    ''' </summary>
    Private mbCancel As Boolean


    Private Sub btnPorez1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPorez1.Click
        nudPorez.Value = 1
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnPorez2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPorez2.Click
        nudPorez.Value = 2
        mbCancel = False
        Me.Close()
    End Sub


    Public Function FiscalPhonePorez() As Integer
        Dim ips As String = ""
        Dim dt As New DataTable


        Try
            ' Blocks until the form closes; any exception is swallowed and the spinner is still
            ' read.
            Me.ShowDialog()
        Catch ex As Exception
        End Try

        If mbCancel = False Then
            Return Convert.ToInt32(nudPorez.Value)
        Else
            Return 1
        End If


    End Function


    Private Sub frmFiscalPhonePorez_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmFiscalPhonePorez_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Runs on every showing, so a reused instance starts at 1, not the last choice.
        nudPorez.Value = 1

    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub


End Class
