' Handles the Enter key in the barcode box to choose an article for processing. A typed barcode is
' looked up in the EAN table, and an empty box opens the PLU search form instead. Either path
' stores the article id in nudIDArtikla and passes it to PostaviArtikl. It then shows a warning
' when ProvjeriArtikl returns False for that id.
Imports DevExpress.XtraEditors

Partial Public Class frmPreradaUGO
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtEAN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    Dim dEAN As DataTable
                    ' Each single quote is doubled so a barcode containing one stays inside the
                    ' SQL string literal; if several rows match, only the first is used below.
                    dEAN = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                    If dEAN.Rows.Count = 0 Then
                        dEAN = Nothing
                        ' An unknown barcode stops here, so nudIDArtikla keeps its previous value
                        ' and PostaviArtikl is not called.
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    nudIDArtikla.Value = dEAN.Rows(0)("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)

                    If Not ProvjeriArtikl(nudIDArtikla.Value) Then
                        XtraMessageBox.Show(ml_string(5281, "Za odabrani artikl ne postoji normativ !"), ml_string(5282, "Provjera normativa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If


                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                With frmFindPLU
                    .nud0.Value = 3
                    .nud1.Value = 999
                    .nud2.Value = 999
                    .nud3.Value = 999
                    .nud4.Value = 999
                    .nud5.Value = 999

                    ' The search form's fields and the FindPLU arguments are set to the same fixed
                    ' numbers every time.
                    nudIDArtikla.Value = .FindPLU(3, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                    ' A returned id of 0 exits before PostaviArtikl and the normativ check run.
                    If nudIDArtikla.Value = 0 Then Exit Sub

                    PostaviArtikl(nudIDArtikla.Value)

                    If Not ProvjeriArtikl(nudIDArtikla.Value) Then
                        XtraMessageBox.Show(ml_string(5281, "Za odabrani artikl ne postoji normativ !"), ml_string(5282, "Provjera normativa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                End With
            End If
        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub

End Class
