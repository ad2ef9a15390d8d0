' Wires two buttons of this form: btnOdustani closes it, and btnIspis passes control straight to
' Ispis, doing no work of its own here.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.OracleClient
Imports DevExpress.XtraPrinting

Partial Public Class frmPregledFinancijski
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' Closes at once, with no confirmation prompt first.
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Ispis()
    End Sub

End Class
