' Fills the form's grids and fields with one document's items, payments, operator and customer,
' taken from the Mpr tables and MPRGlava when rbZakljuceni is checked and from racunis,
' RacuniPorezi, RacuniP and RacuniG otherwise. PrikaziStavke takes the document ID, splices it
' into each query and runs them through SelectResult, binding the results straight to dgvStavke
' and dgvPlacanja. The operator and customer lookups each sit in their own Try, so a failure there
' shows a message but leaves the grids already loaded. rbZakljuceni_CheckedChanged enables the
' date pickers and the recap button only while that option is checked.
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Partial Public Class frmPregledRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The radio button is read at each step, so the same IDRacuna is looked up in a different set
    ''' of tables depending on which option is checked when this runs; an ID with no rows gives
    ''' empty grids and no customer text.
    ''' </summary>
    Private Sub PrikaziStavke(ByVal IDRacuna As Long)
        Dim DT As DataTable
        Dim qrStavke As String = ""

        ' Cleared first because customer text is only written when a customer row is found;
        ' without this the previous document's customer would stay on screen.
        txtKupac.Clear()

        If rbZakljuceni.Checked Then
            ' Each item row is left-joined to its tax rows, matched on id and brstavke and split
            ' by vrstaporeza: type 0 feeds PorezID, Osnovica, Stopa and IznosPoreza, type 1 feeds
            ' the pp columns. For example, item 3 with only a type-0 row at rate 25 shows Stopa 25
            ' and null ppstopa. Because type-1 rows are joined onto type-0 rows, a type-1 row for
            ' an item with no type-0 row does not appear, and two type-0 rows for one item repeat
            ' that item.
            qrStavke = " select mprstavke.ID as IDStavke,mprstavke.BrStavke,mprstavke.nazivartikla," & _
                     "mprstavke.kolicina, " & _
                     " mprstavke.popust, mprstavke.ambalaza," & _
                     " mprstavke.MPC, mprstavke.Iznos as IznosStavke," & _
                     " porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
                     " porezi.pdviznosporeza as IznosPoreza," & _
                     " porezi.ppid,porezi.pposn,porezi.ppstopa," & _
                     " porezi.ppiznosporeza " & _
                     " from mprstavke " & _
                     " Left Join " & _
                     " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
                     " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " & _
                     " (select mprporezi.id,mprporezi.brstavke," & _
                     " mprporezi.porezid as pdvid, " & _
                     " mprporezi.osnovica as pdvosn,mprporezi.stopa as pdvstopa, " & _
                     " mprporezi.iznosporeza as pdviznosporeza " & _
                     " from mprporezi where mprporezi.vrstaporeza=0)pdv " & _
                     " Left Join " & _
                     " (select mprporezi.id,mprporezi.brstavke," & _
                     " mprporezi.porezid as ppid, " & _
                     " mprporezi.osnovica as pposn,mprporezi.stopa as ppstopa," & _
                     " mprporezi.iznosporeza as ppiznosporeza " & _
                     " from mprporezi where mprporezi.vrstaporeza=1)pp " & _
                     " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " & _
                     " on mprstavke.id=porezi.id and mprstavke.brstavke=porezi.brstavke " & _
                     " where mprstavke.ID = " & CStr(IDRacuna) & " ORDER BY MprStavke.BrStavke "
            DT = SelectResult(qrStavke, Nothing, True)
            Me.dgvStavke.DataSource = DT
            ' The left join keeps payments whose IDPlacanja has no matching VrstePlacanja row,
            ' showing them with an empty NazivPlacanja.
            DT = SelectResult("Select Naziv as NazivPlacanja, Iznos as IznosPlacanja from MprPlacanja LEFT Join VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where MprPlacanja.ID=" & CStr(IDRacuna), Nothing, True)
            Me.dgvPlacanja.DataSource = DT
        Else
            ' Same join shape as the other branch, but over racunis and RacuniPorezi, and with
            ' popust and ambalaza placed after Stopa, so the column order differs while the
            ' aliases match.
            qrStavke = " select racunis.id as IDStavke,racunis.brstavke,racunis.nazivartikla," & _
                     "racunis.kolicina, " & _
                     " racunis.MPC,racunis.Iznos as IznosStavke," & _
                     " porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
                     " racunis.popust, racunis.ambalaza, " & _
                     " porezi.pdviznosporeza as IznosPoreza," & _
            " porezi.ppid,porezi.pposn,porezi.ppstopa," & _
                     " porezi.ppiznosporeza " & _
                     " from racunis " & _
                     " Left Join " & _
                     " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
                     " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " & _
                     " (select RacuniPorezi.id,RacuniPorezi.brstavke," & _
                     " RacuniPorezi.porezid as pdvid, " & _
                     " RacuniPorezi.osnovica as pdvosn,RacuniPorezi.stopa as pdvstopa, " & _
                     " RacuniPorezi.iznosporeza as pdviznosporeza " & _
                     " from RacuniPorezi where RacuniPorezi.vrstaporeza=0)pdv " & _
                     " Left Join " & _
                     " (select RacuniPorezi.id,RacuniPorezi.brstavke," & _
                     " RacuniPorezi.porezid as ppid, " & _
                     " RacuniPorezi.osnovica as pposn,RacuniPorezi.stopa as ppstopa," & _
                     " RacuniPorezi.iznosporeza as ppiznosporeza " & _
                     " from RacuniPorezi where RacuniPorezi.vrstaporeza=1)pp " & _
                     " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " & _
                     " on racunis.id=porezi.id and racunis.brstavke=porezi.brstavke " & _
                     " where racunis.ID = " & CStr(IDRacuna) & " ORDER BY racunis.BrStavke "
            DT = SelectResult(qrStavke, Nothing, True)
            Me.dgvStavke.DataSource = DT
            DT = SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from RacuniP LEFT Join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID where RacuniP.ID=" & CStr(IDRacuna), Nothing, True)
            Me.dgvPlacanja.DataSource = DT
        End If

        Try
            If rbZakljuceni.Checked Then
                DT = SelectResult("Select Operater from MPRGlava where ID=" & CStr(IDRacuna), Nothing, True)
            Else
                DT = SelectResult("Select Operater from RacuniG where ID=" & CStr(IDRacuna), Nothing, True)
            End If
            ' Rows(0) throws when no header row exists for the ID, which lands in the Catch below
            ' rather than leaving the combo unchanged silently.
            cboFilterOperater.SelectedValue = DT.Rows(0)("Operater")
        Catch ex As Exception
            ' The exception text is appended, so the user sees the underlying cause under the
            ' translated heading.
            XtraMessageBox.Show(ml_string(5126, "GREŠKA PRI POSTAVLJANJU OPERATERA !") & vbCrLf & vbCrLf & ex.Message, ml_string(5125, "PREGLED RAČUNA"), MessageBoxButtons.OK)
        End Try

        Try
            Dim DTKupac As DataTable = Nothing
            ' Reset up front so the box ends up checked only when this document's customer is
            ' taken from Adresar.
            chkVirman.Checked = False
            If rbZakljuceni.Checked Then
                DT = SelectResult("Select Kupac, BrojR1 from MPRGlava where ID=" & CStr(IDRacuna), Nothing, True)
                If DT.Rows.Count > 0 Then
                    ' Kupac 0 shows no customer. A nonzero Kupac with BrojR1 0 reads
                    ' AdresarEvidencijski, for example Kupac 17 and BrojR1 0 loads
                    ' AdresarEvidencijski row 17 using Naziv. A nonzero BrojR1 instead reads
                    ' Adresar using NazivTvrtke and checks chkVirman.
                    If DT.Rows(0)("Kupac") <> 0 And DT.Rows(0)("BrojR1") = 0 Then
                        DTKupac = SelectResult("Select Naziv, Adresa, PTT, Grad, MB, PB, Drzava from AdresarEvidencijski where ID=" & DT.Rows(0)("Kupac"), Nothing, True)
                        ' Builds a six-line block: name, address, postal code and city together on
                        ' one line, MB and OIB with their translated labels, then country.
                        If DTKupac.Rows.Count > 0 Then txtKupac.Text = DTKupac.Rows(0)("Naziv") & vbCrLf & DTKupac.Rows(0)("Adresa") & vbCrLf & DTKupac.Rows(0)("PTT") & " " & DTKupac.Rows(0)("Grad") & vbCrLf & ml_string(5127, "MB: ") & DTKupac.Rows(0)("MB") & vbCrLf & ml_string(5128, "OIB: ") & DTKupac.Rows(0)("PB") & vbCrLf & DTKupac.Rows(0)("Drzava")
                    ElseIf DT.Rows(0)("Kupac") <> 0 And DT.Rows(0)("BrojR1") <> 0 Then
                        chkVirman.Checked = True
                        DTKupac = SelectResult("Select NazivTvrtke, Adresa, PTT, Grad, MB, PB, Drzava from Adresar where ID=" & DT.Rows(0)("Kupac"), Nothing, True)
                        If DTKupac.Rows.Count > 0 Then txtKupac.Text = DTKupac.Rows(0)("NazivTvrtke") & vbCrLf & DTKupac.Rows(0)("Adresa") & vbCrLf & DTKupac.Rows(0)("PTT") & " " & DTKupac.Rows(0)("Grad") & vbCrLf & ml_string(5127, "MB: ") & DTKupac.Rows(0)("MB") & vbCrLf & ml_string(5128, "OIB: ") & DTKupac.Rows(0)("PB") & vbCrLf & DTKupac.Rows(0)("Drzava")
                    End If
                End If
            Else
                ' Mirrors the branch above against RacuniG, with the same customer rules and text
                ' layout.
                DT = SelectResult("Select Kupac, BrojR1 from RacuniG where ID=" & CStr(IDRacuna), Nothing, True)
                If DT.Rows.Count > 0 Then
                    If DT.Rows(0)("Kupac") <> 0 And DT.Rows(0)("BrojR1") = 0 Then
                        DTKupac = SelectResult("Select Naziv, Adresa, PTT, Grad, MB, PB, Drzava from AdresarEvidencijski where ID=" & DT.Rows(0)("Kupac"), Nothing, True)
                        If DTKupac.Rows.Count > 0 Then txtKupac.Text = DTKupac.Rows(0)("Naziv") & vbCrLf & DTKupac.Rows(0)("Adresa") & vbCrLf & DTKupac.Rows(0)("PTT") & " " & DTKupac.Rows(0)("Grad") & vbCrLf & ml_string(5127, "MB: ") & DTKupac.Rows(0)("MB") & vbCrLf & ml_string(5128, "OIB: ") & DTKupac.Rows(0)("PB") & vbCrLf & DTKupac.Rows(0)("Drzava")
                    ElseIf DT.Rows(0)("Kupac") <> 0 And DT.Rows(0)("BrojR1") <> 0 Then
                        chkVirman.Checked = True
                        DTKupac = SelectResult("Select NazivTvrtke, Adresa, PTT, Grad, MB, PB, Drzava from Adresar where ID=" & DT.Rows(0)("Kupac"), Nothing, True)
                        If DTKupac.Rows.Count > 0 Then txtKupac.Text = DTKupac.Rows(0)("NazivTvrtke") & vbCrLf & DTKupac.Rows(0)("Adresa") & vbCrLf & DTKupac.Rows(0)("PTT") & " " & DTKupac.Rows(0)("Grad") & vbCrLf & ml_string(5127, "MB: ") & DTKupac.Rows(0)("MB") & vbCrLf & ml_string(5128, "OIB: ") & DTKupac.Rows(0)("PB") & vbCrLf & DTKupac.Rows(0)("Drzava")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Unlike the operator message, this one omits ex.Message and shows an error icon.
            XtraMessageBox.Show(ml_string(5129, "GREŠKA PRI ČITANJU PODATAKA KUPCA !"), ml_string(5125, "PREGLED RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on each change of the radio button, so the date range and recap controls follow its
    ''' state without any other code having to set them.
    ''' </summary>
    Private Sub rbZakljuceni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZakljuceni.CheckedChanged
        If rbZakljuceni.Checked Then
            dtpDatumOd.Enabled = True
            dtpDatumDo.Enabled = True
            btnRekapitulacijaRacuna.Enabled = True
        Else
            dtpDatumOd.Enabled = False
            dtpDatumDo.Enabled = False
            btnRekapitulacijaRacuna.Enabled = False
        End If

    End Sub

End Class
