''' <summary>
''' Form showing a grid, dgvNorm, that clears its selection on load and on every activation so no
''' row appears preselected; the constructor sets the back colour through mod_style.postavi_boje and
''' swaps the DevExpress localizer.
''' </summary>
Public Class frmPregledNeprodanihArtikalaStavke

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Close()
    End Sub

    ''' <summary>
    ''' Activated fires again each time the form regains focus, so any selection made before is
    ''' cleared.
    ''' </summary>
    Private Sub frmPregledNeprodanihArtikalaStavke_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.dgvNorm.ClearSelection()
    End Sub

    Private Sub frmPregledNeprodanihArtikalaStavke_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dgvNorm.ClearSelection()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)

        ' Localizer.Active is a static setting, so it changes messages for DevExpress editors
        ' across the application.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub
End Class
