' Field event handlers for the deliveries form. Numeric editors select all their text when they
' get focus, and Enter in each field with a KeyDown handler acts as Tab. Leaving the year field
' sets the document number to ZadnjiBroj() + 1, and nudBroj's ValueChanged then loads that year
' and number through UcitajDok. Choosing a country looks up its currency for the dependent-cost
' label. Leaving the date warns when its year differs from the year field, and Escape calls
' Postavi(-1).
Imports DevExpress.XtraEditors

Partial Public Class frmIsporuke
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        ' Selecting from 0 for Len(Text) characters highlights the whole value, so the first
        ' keystroke replaces it instead of adding to it. Empty text gives a length of 0, which
        ' selects nothing.
        nudGodina.Select(0, Len(nudGodina.Text))

    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SendKeys queues a Tab keystroke to the active window, so focus moves to the next
            ' control in tab order. e.Handled is not set, so the control still receives Enter
            ' itself.
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        ' This runs on every exit from the year field, even when the year did not change. If
        ' ZadnjiBroj() returns 41, the number becomes 42. When that differs from the current
        ' number, nudBroj_ValueChanged fires and reloads the document.
        nudBroj.Value = ZadnjiBroj() + 1

    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))

    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' Every change of the number reloads, whether it comes from typing, spinning or the
        ' assignment in nudGodina_LostFocus. The year is read at that moment, so with Godina 5 and
        ' Broj 42 the call is UcitajDok(5, 42).
        UcitajDok(nudGodina.Value, nudBroj.Value)

    End Sub

    Private Sub nudZavisniTrosak_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudZavisniTrosak.GotFocus
        nudZavisniTrosak.Select(0, Len(nudZavisniTrosak.Text))

    End Sub

    Private Sub nudZavisniTrosak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudZavisniTrosak.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudZavisniTrosak_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudZavisniTrosak.LostFocus
    End Sub

    Private Sub nudZavisniTrosak_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudZavisniTrosak.ValueChanged
    End Sub

    Private Sub nudTecaj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.GotFocus
        nudTecaj.Select(0, Len(nudTecaj.Text))

    End Sub

    Private Sub nudTecaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTecaj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudTecaj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.LostFocus
    End Sub

    Private Sub nudTecaj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.ValueChanged
    End Sub

    Private Sub nudBrojKoleta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrojKoleta.GotFocus
        nudBrojKoleta.Select(0, Len(nudBrojKoleta.Text))

    End Sub

    Private Sub nudBrojKoleta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBrojKoleta.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudBrojKoleta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrojKoleta.LostFocus
    End Sub

    Private Sub nudBrojKoleta_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrojKoleta.ValueChanged
    End Sub

    Private Sub nudTezina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTezina.GotFocus
        nudTezina.Select(0, Len(nudTezina.Text))

    End Sub

    Private Sub nudTezina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTezina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudTezina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTezina.LostFocus
    End Sub

    Private Sub nudTezina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTezina.ValueChanged
    End Sub

    Private Sub txtRegistracija_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegistracija.GotFocus
    End Sub

    Private Sub txtRegistracija_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRegistracija.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub txtRegistracija_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegistracija.LostFocus
    End Sub

    Private Sub txtRegistracija_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegistracija.TextChanged
    End Sub

    Private Sub cboDrzava_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDrzava.GotFocus
    End Sub

    Private Sub cboDrzava_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDrzava.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub cboDrzava_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDrzava.LostFocus
    End Sub

    Private Sub cboDrzava_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDrzava.SelectedValueChanged
        Try
            If Not cboDrzava.SelectedValue Is Nothing Then 'ako nije overenutner (tj "Izaberite iz liste")
                ' A failed query (Nothing) or any exception from the conversion or the query
                ' resets lbl_zavtr so that it shows no currency. While DataSource is assigned in
                ' Load, before ValueMember, SelectedValue is a row and CLng throws there too.
                Dim temp As DataTable = SelectResult("Select moneta from drzave where id=" & CLng(cboDrzava.SelectedValue), Nothing, True)
                ' Only a Nothing result resets the label. A query that returns zero rows leaves
                ' the label as it was, still showing the previously chosen country's currency.
                If Not temp Is Nothing Then
                    If temp.Rows.Count > 0 Then
                        ' The translated prefix keeps its trailing space here, so "Zavisni trošak
                        ' u " plus a moneta of "EUR" gives "Zavisni trošak u EUR :".
                        lbl_zavtr.Text = MLString.ml_string(4192, "Zavisni trošak u ") + temp.Rows(0)("moneta") + " :"
                    End If
                Else
                    ' TrimEnd removes the space meant to come before the currency, so the label
                    ' reads "Zavisni trošak u :" with no currency.
                    lbl_zavtr.Text = MLString.ml_string(4192, "Zavisni trošak u ").TrimEnd() + " :"
                End If
            End If
        Catch ex As Exception
            ' Any failure, whether in CLng, in SelectResult or in building the text, ends up with
            ' the same currency-less label as a Nothing result.
            lbl_zavtr.Text = MLString.ml_string(4192, "Zavisni trošak u ").TrimEnd() + " :"
        End Try


    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        ' Year() takes the calendar year from the picker's date and compares it with the year
        ' spinner. The message only informs: the date is not changed, focus still moves on, and
        ' the warning repeats on every exit while the two disagree.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(MLString.ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmIsporuke_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The form's own KeyDown receives keys pressed in child controls only when KeyPreview
            ' is on. Otherwise, Escape reaches this handler only while the form itself has focus.
            Postavi(-1)
        End If
    End Sub

End Class
