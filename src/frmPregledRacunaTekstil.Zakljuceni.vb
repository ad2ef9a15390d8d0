' Enables the date picker and the recapitulation button only while rbZakljuceni is checked, and
' disables both otherwise.
Partial Public Class frmPregledRacunaTekstil
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Kontrole Forme"

    Private Sub rbZakljuceni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZakljuceni.CheckedChanged
        If rbZakljuceni.Checked = True Then
            dtpDatum.Enabled = True
            btnRekapitulacijaRacuna.Enabled = True
        Else
            ' CheckedChanged also fires when the option is unchecked, so this branch turns both
            ' controls off again.
            dtpDatum.Enabled = False
            btnRekapitulacijaRacuna.Enabled = False
        End If
    End Sub

#End Region

End Class
