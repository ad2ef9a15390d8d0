''' <summary>
''' The wait form that poruka_radim shows through SplashScreenManager while the database is
''' updated and other long jobs run; its caption and description are set by the caller.
''' </summary>
Public Class frm_radim
    Inherits DevExpress.XtraWaitForm.WaitForm

    Public Sub New()
        Me.Text = "SmartOffice"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New System.Drawing.Size(260, 70)
    End Sub

End Class
