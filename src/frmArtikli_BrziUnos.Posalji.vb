' Handles the send button by checking a permission, then ticking four checkboxes on
' frmDirektnaKomunikacija and showing it.
Option Strict Off
Imports System.Data.OleDb

Partial Public Class frmArtikli_BrziUnos
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnPosalji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosalji.Click
        ' On a False result the other form is left unchanged and hidden.
        If DozvolaOK(313, gUserID, True) = False Then
            Exit Sub
        End If
        ' Ticked before Show so the form opens already checked.
        frmDirektnaKomunikacija.chkArtikli.Checked = True
        frmDirektnaKomunikacija.chkCjenik.Checked = True
        frmDirektnaKomunikacija.chkNormativi.Checked = True
        frmDirektnaKomunikacija.chkOdaberiSveBrivovik.Checked = True
        frmDirektnaKomunikacija.Show()
    End Sub
End Class
