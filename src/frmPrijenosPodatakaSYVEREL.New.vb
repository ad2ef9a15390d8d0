Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraBars

Partial Public Class frmPrijenosPodatakaSYVEREL
    Inherits DevExpress.XtraEditors.XtraForm

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is static, so this replaces editor message texts for the whole
        ' application.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub
End Class
