' Prints promotional article prices for the cost centre chosen on the frmArtikliAkcije form,
' listing either past promotions or current and future ones depending on the radio buttons. The
' rows are grouped and ordered by start date and article name, then passed to the
' xrptAkcijeArtikala report through dx_ispis.
Imports DevExpress.XtraEditors.Controls

Public Class frmIzbornikIspisaAkcije

    Private Sub btnIspis_Click(sender As Object, e As EventArgs) Handles btnIspis.Click
        Dim dt As DataTable = Nothing
        Try
            ' When rb1 is checked, promotions whose DatumDo is before the current minute are
            ' listed. Otherwise those ending now or later are listed. If cboMT holds a non-numeric
            ' value, CLng throws and the outer Catch handles it.
            If rb1.Checked = True Then
                dt = modSmartOffice.SelectResult(" Select Artikli_akcija.Naziv ,Artikli.Naziv as NazivArtikla, Artikli_Akcija.IDArtikla,Artikli_Akcija.DatumOd, Artikli_Akcija.DatumDo,Artikli_Akcija.MPC1 from Artikli_Akcija inner join Artikli on Artikli_akcija.IDArtikla = Artikli.ID where Artikli_Akcija.MT = " & CLng(frmArtikliAkcije.cboMT.SelectedValue) & " and DatumDo < '" & Format(Date.Now, "yyyy-MM-dd HH:mm") & "'" & " group by Artikli_akcija.Naziv ,Artikli.Naziv," & " Artikli_Akcija.IDArtikla,Artikli_Akcija.DatumOd," & " Artikli_Akcija.DatumDo,Artikli_Akcija.MPC1" & " order by DatumOd, NazivArtikla")
            Else
                dt = modSmartOffice.SelectResult(" Select Artikli_akcija.Naziv ,Artikli.Naziv as NazivArtikla, Artikli_Akcija.IDArtikla,Artikli_Akcija.DatumOd, Artikli_Akcija.DatumDo,Artikli_Akcija.MPC1 from Artikli_Akcija inner join Artikli on Artikli_akcija.IDArtikla = Artikli.ID where Artikli_Akcija.MT = " & CLng(frmArtikliAkcije.cboMT.SelectedValue) & " and DatumDo >= '" & Format(Date.Now, "yyyy-MM-dd HH:mm") & "'" & " group by Artikli_akcija.Naziv ,Artikli.Naziv," & " Artikli_Akcija.IDArtikla,Artikli_Akcija.DatumOd," & " Artikli_Akcija.DatumDo,Artikli_Akcija.MPC1" & " order by DatumOd, NazivArtikla")
            End If

            ' An empty result ends the method without a report or a message.
            If dt.Rows.Count = 0 Then Exit Sub
            Try
                ' Any exception from these calls is ignored, so the report still prints.
                poruka_radim(False)
                Application.DoEvents()
            Catch ex As Exception
            End Try
            dx_ispis("xrptAkcijeArtikala", dt, Nothing, Nothing, ml_string(6421, "PREGLED ARTIKALA NA AKCIJI"), ml_string(55, "Mjesto troška:"))


        Catch ex As Exception
            ' Query, conversion and report failures all arrive here and are shown with the
            ' exception text.
            poruka_radim(True)
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4245, "GREŠKA PRI ISPISU ARTIKALA NA AKCIJI") & vbCrLf & ex.Message, ml_string(4246, "ISPIS ARTIKALA NA AKCIJI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(sender As Object, e As EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so this affects localization
        ' application-wide, not only this form.
        Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
