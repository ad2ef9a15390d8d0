' Loads counted inventory rows from TMP_InventuraSBrivovik for the current RTMT into
' dgvInvBrivovik and marks the rows whose KalkulacijaOK is not set. Grid chooses one of eighteen
' queries from the document type, the Zbirno flag, lblInvTRG, cboKasa and cboLista. It binds the
' result, then walks every grid row to colour its RB cell and count the unmarked rows. That count
' sets the text and visibility of lblStavkeBezKalkulacije, so the label reflects only the most
' recent binding.
Partial Public Class frmInventuraSKasa
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Grid"

    ''' <summary>
    ''' Both modes compute quantity as KolicinaZbirno*Kolicina. With Zbirno False there is one grid
    ''' row per stored row, ordered by Kasa. With Zbirno True the products are summed per group,
    ''' ordered by Naziv. For example, two stored rows for one article at one till, each with
    ''' KolicinaZbirno 2 and Kolicina 6, show as 12 and 12 unsummed, or as a single 24 when summed.
    ''' </summary>
    Private Sub Grid(ByVal Zbirno As Boolean)
        ' dt stays Nothing only if no query branch assigns it, and binding Nothing leaves the grid
        ' with no rows.
        Dim dt As DataTable = Nothing

        ' Only this document type joins Artikli, filters on Artikli.Vrsta and honours the till and
        ' list combos. Every other type reads the rows stored with KASA = 0.
        If RTVrstaDokumenta = RTDokument.InventuraSBrivovik Then
            If Not Zbirno Then
                ' The label text is compared as a string. Exactly "1" selects Vrsta 9, and any
                ' other text, including empty, selects Vrsta 2.
                If lblInvTRG.Text = "1" Then
                    ' The four branches cover the combo states. A cboKasa value of 0 means no
                    ' single till, and a cboLista index of 0 means no list filter. With both at 0,
                    ' only rows with KASA > 0 are returned.
                    If cboKasa.SelectedValue = 0 And cboLista.SelectedIndex = 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,KolicinaZbirno*Kolicina as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and Artikli.Vrsta = 9 and TMP_InventuraSBrivovik.KASA > 0 ORDER BY Kasa", Nothing, True)
                    ElseIf cboKasa.SelectedValue = 0 And cboLista.SelectedIndex <> 0 Then
                        ' A list is chosen but no till, so the filter is BrListe =
                        ' Val(cboLista.Text) alone, with no KASA > 0 condition. For example, text
                        ' "3" filters BrListe = 3, and Val yields 0 for text without a leading
                        ' number.
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,KolicinaZbirno*Kolicina as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and Artikli.Vrsta = 9 and TMP_InventuraSBrivovik.BrListe = " & Val(cboLista.Text) & " ORDER BY Kasa", Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex = 0 Then
                        ' The selected till number is concatenated straight into the WHERE clause,
                        ' so SelectedValue must be a plain number here.
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,KolicinaZbirno*Kolicina as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and Artikli.Vrsta = 9" & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " ORDER BY Kasa", Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex <> 0 Then
                        ' Both filters apply together, so a row must match the chosen till and the
                        ' chosen list number.
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,KolicinaZbirno*Kolicina as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and Artikli.Vrsta = 9" & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " and TMP_InventuraSBrivovik.BrListe = " & Val(cboLista.Text) & " ORDER BY Kasa", Nothing, True)
                    End If
                Else
                    ' This block is the same four-way choice as above with Vrsta 2 in place of
                    ' Vrsta 9. Any change to one block has to be mirrored in the other.
                    If cboKasa.SelectedValue = 0 And cboLista.SelectedIndex = 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,KolicinaZbirno*Kolicina as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and Artikli.Vrsta = 2 and TMP_InventuraSBrivovik.KASA > 0 ORDER BY Kasa", Nothing, True)
                    ElseIf cboKasa.SelectedValue = 0 And cboLista.SelectedIndex <> 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,KolicinaZbirno*Kolicina as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and Artikli.Vrsta = 2 and TMP_InventuraSBrivovik.BrListe = " & Val(cboLista.Text) & " ORDER BY Kasa", Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex = 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,KolicinaZbirno*Kolicina as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and Artikli.Vrsta = 2" & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " ORDER BY Kasa", Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex <> 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,KolicinaZbirno*Kolicina as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and Artikli.Vrsta = 2" & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " and TMP_InventuraSBrivovik.BrListe = " & Val(cboLista.Text) & " ORDER BY Kasa", Nothing, True)
                    End If
                End If
            Else
                ' The summed variants keep the same filters as the unsummed ones, but add sum()
                ' with GROUP BY and order by Naziv instead of Kasa.
                If lblInvTRG.Text = "1" Then
                    If cboKasa.SelectedValue = 0 And cboLista.SelectedIndex = 0 Then
                        ' Kasa, MPC and KalkulacijaOK are part of the grouping key. So the same
                        ' article counted at two tills, or stored with two different prices, still
                        ' appears as separate rows.
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,sum(KolicinaZbirno*Kolicina) as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and TMP_InventuraSBrivovik.KASA > 0 and Artikli.Vrsta = 9 GROUP BY MT,Kasa,IDArtikla,EAN,TMP_InventuraSBrivovik.Naziv,MPC, KalkulacijaOK ORDER BY Naziv", Nothing, True)
                    ElseIf cboKasa.SelectedValue = 0 And cboLista.SelectedIndex <> 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,sum(KolicinaZbirno*Kolicina) as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and TMP_InventuraSBrivovik.BrListe = " & Val(cboLista.Text) & " and Artikli.Vrsta = 9 GROUP BY MT,Kasa,IDArtikla,EAN,TMP_InventuraSBrivovik.Naziv,MPC, KalkulacijaOK ORDER BY Naziv", Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex = 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,sum(KolicinaZbirno*Kolicina) as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " and Artikli.Vrsta = 9" & " GROUP BY MT,Kasa,IDArtikla,EAN,TMP_InventuraSBrivovik.Naziv,MPC, KalkulacijaOK ORDER BY Naziv", Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex <> 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,sum(KolicinaZbirno*Kolicina) as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " and TMP_InventuraSBrivovik.BrListe = " & Val(cboLista.Text) & " and Artikli.Vrsta = 9" & " GROUP BY MT,Kasa,IDArtikla,EAN,TMP_InventuraSBrivovik.Naziv,MPC, KalkulacijaOK ORDER BY Naziv", Nothing, True)
                    End If
                Else
                    ' This block is the summed Vrsta 2 counterpart of the block above and must
                    ' stay in step with it.
                    If cboKasa.SelectedValue = 0 And cboLista.SelectedIndex = 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,sum(KolicinaZbirno*Kolicina) as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and TMP_InventuraSBrivovik.KASA > 0 and Artikli.Vrsta = 2 GROUP BY MT,Kasa,IDArtikla,EAN,TMP_InventuraSBrivovik.Naziv,MPC, KalkulacijaOK ORDER BY Naziv", Nothing, True)
                    ElseIf cboKasa.SelectedValue = 0 And cboLista.SelectedIndex <> 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,sum(KolicinaZbirno*Kolicina) as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and TMP_InventuraSBrivovik.BrListe = " & Val(cboLista.Text) & " and Artikli.Vrsta = 2 GROUP BY MT,Kasa,IDArtikla,EAN,TMP_InventuraSBrivovik.Naziv,MPC, KalkulacijaOK ORDER BY Naziv", Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex = 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,sum(KolicinaZbirno*Kolicina) as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " and Artikli.Vrsta = 2" & " GROUP BY MT,Kasa,IDArtikla,EAN,TMP_InventuraSBrivovik.Naziv,MPC, KalkulacijaOK ORDER BY Naziv", Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex <> 0 Then
                        dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,TMP_InventuraSBrivovik.Naziv,sum(KolicinaZbirno*Kolicina) as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla = Artikli.ID where MT=" & RTMT & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " and TMP_InventuraSBrivovik.BrListe = " & Val(cboLista.Text) & " and Artikli.Vrsta = 2" & " GROUP BY MT,Kasa,IDArtikla,EAN,TMP_InventuraSBrivovik.Naziv,MPC, KalkulacijaOK ORDER BY Naziv", Nothing, True)
                    End If
                End If
            End If
        Else
            ' There is no join with Artikli here, so Vrsta plays no part and the till and list
            ' combos are ignored.
            If Not Zbirno Then
                dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,Naziv,KolicinaZbirno*Kolicina as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik where MT=" & RTMT & " and TMP_InventuraSBrivovik.KASA = 0 ORDER BY Kasa", Nothing, True)
            Else
                ' Grouping uses the same key as the joined queries, minus the table prefix on
                ' Naziv, since only one table is read.
                dt = SelectResult("Select MT,Kasa,EAN,IDArtikla,Naziv,sum(KolicinaZbirno*Kolicina) as Kolicina, MPC, KalkulacijaOK from TMP_InventuraSBrivovik where MT=" & RTMT & " and TMP_InventuraSBrivovik.KASA = 0 GROUP BY MT,Kasa,IDArtikla,EAN,Naziv,MPC, KalkulacijaOK ORDER BY Naziv", Nothing, True)
            End If
        End If

        ' Binding replaces whatever rows the grid showed before, and the colouring loop below
        ' depends on this binding having happened first.
        dgvInvBrivovik.DataSource = dt

        ' This clears only the local reference. The grid still holds the table through DataSource.
        dt = Nothing

        Dim StavkeBezKalkulacije As Integer = 0

        ' Every row is recoloured on each call, so colours from an earlier binding never carry
        ' over.
        For i As Integer = 0 To dgvInvBrivovik.Rows.Count - 1
            ' RB is not a column of any query above, so it must exist among the grid's own
            ' columns. KalkulacijaOK must be a column of the result.
            If dgvInvBrivovik.Rows(i).Cells("KalkulacijaOK").Value = True Then
                dgvInvBrivovik.Rows(i).Cells("RB").Style.BackColor = Color.GreenYellow
            Else
                ' Each row without KalkulacijaOK True adds one to the count shown in the label
                ' below.
                StavkeBezKalkulacije = StavkeBezKalkulacije + 1
                dgvInvBrivovik.Rows(i).Cells("RB").Style.BackColor = Color.Red
            End If
        Next

        ' The label text is built from two localized pieces around the count. For example, with 3
        ' unmarked rows the default texts give "PRONAĐENO JE 3 STAV(A)KA BEZ KALKULACIJE".
        lblStavkeBezKalkulacije.Text = MLString.ml_string(4071, "PRONAĐENO JE ") & StavkeBezKalkulacije & MLString.ml_string(4072, " STAV(A)KA BEZ KALKULACIJE")
        ' The label is hidden when every row is marked and shown as soon as any row is not.
        If StavkeBezKalkulacije = 0 Then
            lblStavkeBezKalkulacije.Visible = False
        Else
            lblStavkeBezKalkulacije.Visible = True
        End If

        ' Clearing the current cell leaves no row selected after a reload, so the red and green RB
        ' colours are not covered by the selection highlight.
        dgvInvBrivovik.CurrentCell = Nothing

    End Sub

#End Region

End Class
