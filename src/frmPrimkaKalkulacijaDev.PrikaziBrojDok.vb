' Sets nudBroj to the larger of ZadnjaKalk() + 1 and ZadnjaPrimka() + 1, so the proposed number
' exceeds both.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub PrikaziBrojDok()
        Dim pZadnjiBrojKalk As Long
        Dim pZadnjiBrojPrimka As Long
        ' If ZadnjaKalk throws, the error is swallowed and the variable stays 0, so the other
        ' number decides.
        Try
            pZadnjiBrojKalk = ZadnjaKalk() + 1
        Catch
        End Try
        Try
            pZadnjiBrojPrimka = ZadnjaPrimka() + 1
        Catch
        End Try

        ' For example, 8 and 8 give 8, while 7 and 12 give 12.
        If pZadnjiBrojKalk >= pZadnjiBrojPrimka Then
            nudBroj.Value = pZadnjiBrojKalk
        Else
            nudBroj.Value = pZadnjiBrojPrimka
        End If

    End Sub


End Class
