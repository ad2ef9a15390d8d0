' Partial DevExpress form where clicking btnPrikazi just runs Prikaz.
Partial Public Class frmPregledRacunaTekstil
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Prikaz()
    End Sub
End Class
