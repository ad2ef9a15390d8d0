' A form for browsing articles from the Artikli table, with their EAN codes and a readable type
' label, and for switching their Aktivan flag. Three buttons load all, only active or only
' inactive articles into dgv1 with the same query, differing only in the WHERE filter. A click on
' the grid toggles Aktivan for every row whose Aktivan cell is selected, after a Yes/No
' confirmation per row. It works only when OvaBaza.IsGlavna is true, and after each change it
' reloads the full unfiltered list.
Imports System.Data.SqlClient

Public Class frmPregledAktivnihNeaktivnihArtikala


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try

            Dim dt As DataTable
            ' The CASE turns the numeric Vrsta into a label; any Vrsta not listed (for example 6)
            ' yields NULL. The LEFT JOIN keeps articles without an EAN, with a NULL EAN, and
            ' repeats an article once per EAN row it has. Rows are ordered by name, then by type.
            Dim SQLcmd As String = " Select Artikli.ID AS IDArtikla, EAN.EAN, Artikli.Naziv, " & _
                                    " Case " & _
                                    " when Artikli.Vrsta = 0 then 'PRODAJNI UGO' " & _
                                    " when Artikli.Vrsta = 1 then 'USLUGA' " & _
                                    " when Artikli.Vrsta = 2 then 'SASTOJAK UGO' " & _
                                    " when Artikli.Vrsta = 3 then 'PROIZVODNI UGO' " & _
                                    " when Artikli.Vrsta = 4 then 'MENU UGO' " & _
                                    " when Artikli.Vrsta = 5 then 'TROŠAK UGO' " & _
                                    " when Artikli.Vrsta = 9 then 'PRODAJNI TRG' " & _
                                    " when Artikli.Vrsta = 97 then 'AMBALAŽA PET' " & _
                                    " when Artikli.Vrsta = 98 then 'AMBALAŽA STAKLO' " & _
                                    " when Artikli.Vrsta = 99 then 'AMBALAŽA AL/FE'" & _
                                    " end as Vrsta, Artikli.Aktivan " & _
                                    " from Artikli left join EAN on Artikli.ID = EAN.IDArtikla " & _
                                    " order by Artikli.Naziv, Artikli.Vrsta"
            dt = SelectResult(SQLcmd, Nothing, True)

            ' The new table replaces whatever the grid showed before. The IDArtikla, Naziv and
            ' Aktivan column names are what dgv1_Click looks up.
            dgv1.DataSource = dt

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4966, "GREŠKA PRI PRIKAZU SVIH ARTIKALA") & vbNewLine & ex.Message, ml_string(420, "SVI ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub dgv1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' Runs on any click in the grid, not only on the Aktivan column. It acts only on rows whose
    ''' Aktivan cell is currently selected, so clicking elsewhere changes nothing.
    ''' </summary>
    Private Sub dgv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv1.Click
        Dim mSQLCmd As String
        Dim mPoruka As String = ""
        Dim mNoviAktivan As Boolean

        ' Master data may only be changed on the main database; otherwise the user is told so and
        ' the handler jumps to its end without touching the grid.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            GoTo Exit_Function
        End If

        If dgv1.RowCount = 0 Then Exit Sub
        mSQLCmd = ""
        ' One command on the shared myConnection is reused for every selected row. ExecuteNonQuery
        ' needs that connection to be open already.
        Dim Myupd As SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection)
        Try
            If dgv1.RowCount > 0 Then
                For i = 0 To dgv1.Rows.Count - 1
                    If dgv1.Rows(i).Cells("Aktivan").Selected = True Then


                        ' Example: a row showing Aktivan = False leads, after the user confirms,
                        ' to SET Aktivan=1 and a success message. Answering No leaves the whole
                        ' handler, so later selected rows are not processed either.
                        If dgv1.Rows(i).Cells("Aktivan").Value = False Then
                            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4967, "AKTIVIRANJE ARTIKLA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

                            mNoviAktivan = True
                            mSQLCmd = "Update Artikli SET Aktivan=1 where ID=@ID"
                            mPoruka = ml_string(4968, "Artikl ") & dgv1.Rows(i).Cells("Naziv").Value & ml_string(4969, " USPJEŠNO AKTIVIRAN!")
                        Else
                            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4970, "DEAKTIVIRANJE ARTIKLA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                            mNoviAktivan = False
                            mSQLCmd = "Update Artikli SET Aktivan=0 where ID=@ID"
                            mPoruka = ml_string(4968, "Artikl ") & dgv1.Rows(i).Cells("Naziv").Value & ml_string(4971, " USPJEŠNO DEAKTIVIRAN!")
                        End If

                        Myupd.CommandText = mSQLCmd
                        ' Clearing is needed because the command is reused across rows; without
                        ' it, a second row would add @ID again and the statement would declare it
                        ' twice.
                        Myupd.Parameters.Clear()
                        Myupd.Parameters.AddWithValue("@ID", dgv1.Rows(i).Cells("IDArtikla").Value)
                        Myupd.ExecuteNonQuery()
                        ' Updates the cell at once so the grid matches the database before the
                        ' reload.
                        dgv1.Rows(i).Cells("Aktivan").Value = mNoviAktivan
                        Poruka(mPoruka)
                        Application.DoEvents()
                        ' Reloads all articles regardless of which filter button was used last, so
                        ' an active or inactive view is replaced by the full list.
                        btnPrikazi_Click(sender, e)
                    End If
                Next
            End If

        Catch ex As Exception
            ' Any failure, including a database error on one row, stops the loop; rows already
            ' updated stay updated.
            XtraMessageBox.Show(ml_string(4972, "GREŠKA PRI PROMJENI AKTIVAN/NEAKTIVAN ARTIKL") & vbNewLine & ex.Message, ml_string(4973, "NEAKTIVNI ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
' Target of the GoTo used when the database is not the main one.
Exit_Function:
    End Sub

    ''' <summary>
    ''' Closes the form without further checks.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikaziAktivne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaziAktivne.Click
        Try

            Dim dt As DataTable
            ' Same query as btnPrikazi_Click, limited to articles whose Aktivan is 1.
            Dim SQLcmd As String = " Select Artikli.ID AS IDArtikla, EAN.EAN, Artikli.Naziv, " & _
                                   " Case " & _
                                   " when Artikli.Vrsta = 0 then 'PRODAJNI UGO' " & _
                                   " when Artikli.Vrsta = 1 then 'USLUGA' " & _
                                   " when Artikli.Vrsta = 2 then 'SASTOJAK UGO' " & _
                                   " when Artikli.Vrsta = 3 then 'PROIZVODNI UGO' " & _
                                   " when Artikli.Vrsta = 4 then 'MENU UGO' " & _
                                   " when Artikli.Vrsta = 5 then 'TROŠAK UGO' " & _
                                   " when Artikli.Vrsta = 9 then 'PRODAJNI TRG' " & _
                                   " when Artikli.Vrsta = 97 then 'AMBALAŽA PET' " & _
                                   " when Artikli.Vrsta = 98 then 'AMBALAŽA STAKLO' " & _
                                   " when Artikli.Vrsta = 99 then 'AMBALAŽA AL/FE'" & _
                                   " end as Vrsta, Artikli.Aktivan " & _
                                   " from Artikli left join EAN on Artikli.ID = EAN.IDArtikla " & _
                                   " where Artikli.Aktivan = 1 " & _
                                   " order by Artikli.Naziv, Artikli.Vrsta"
            dt = SelectResult(SQLcmd, Nothing, True)

            dgv1.DataSource = dt

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4974, "GREŠKA PRI PRIKAZU AKTIVNIH ARTIKALA") & vbNewLine & ex.Message, ml_string(4975, "AKTIVNI ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnPrikaziNeaktivne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaziNeaktivne.Click

        Try

            Dim dt As DataTable
            ' Same query as btnPrikazi_Click, limited to articles whose Aktivan is 0.
            Dim SQLcmd As String = " Select Artikli.ID AS IDArtikla, EAN.EAN, Artikli.Naziv, " & _
                                   " Case " & _
                                   " when Artikli.Vrsta = 0 then 'PRODAJNI UGO' " & _
                                   " when Artikli.Vrsta = 1 then 'USLUGA' " & _
                                   " when Artikli.Vrsta = 2 then 'SASTOJAK UGO' " & _
                                   " when Artikli.Vrsta = 3 then 'PROIZVODNI UGO' " & _
                                   " when Artikli.Vrsta = 4 then 'MENU UGO' " & _
                                   " when Artikli.Vrsta = 5 then 'TROŠAK UGO' " & _
                                   " when Artikli.Vrsta = 9 then 'PRODAJNI TRG' " & _
                                   " when Artikli.Vrsta = 97 then 'AMBALAŽA PET' " & _
                                   " when Artikli.Vrsta = 98 then 'AMBALAŽA STAKLO' " & _
                                   " when Artikli.Vrsta = 99 then 'AMBALAŽA AL/FE'" & _
                                   " end as Vrsta, Artikli.Aktivan " & _
                                   " from Artikli left join EAN on Artikli.ID = EAN.IDArtikla " & _
                                   " where Artikli.Aktivan = 0 " & _
                                   " order by Artikli.Naziv, Artikli.Vrsta"
            dt = SelectResult(SQLcmd, Nothing, True)

            dgv1.DataSource = dt

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4974, "GREŠKA PRI PRIKAZU AKTIVNIH ARTIKALA") & vbNewLine & ex.Message, ml_string(4975, "AKTIVNI ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
