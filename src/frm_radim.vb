''' <summary>
''' The wait form that poruka_radim shows through SplashScreenManager while the database is
''' updated and other long jobs run: the caller's caption as its title, its description below.
''' </summary>
Public Class frm_radim
    Inherits DevExpress.XtraWaitForm.WaitForm

    Private ReadOnly lblOpis As New Label

    Public Sub New()
        Me.Text = "SmartOffice"
        Me.ClientSize = New System.Drawing.Size(300, 70)
        lblOpis.Dock = DockStyle.Fill
        lblOpis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lblOpis.Text = "..."
        Me.Controls.Add(lblOpis)
    End Sub

    Public Overrides Sub SetDescription(ByVal description As String)
        lblOpis.Text = description
    End Sub

End Class
