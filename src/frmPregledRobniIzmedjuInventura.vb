' Computes, for each article, how much was used at one cost centre (MT) between two closed
' inventories, and splits that use into normative use, write-offs, an unexplained difference,
' allowed shrinkage (kalo) and a taxable remainder with VAT. Load fills the MT list. Committing an
' MT fills both inventory lists. btnPrikazi_Click builds an in-memory DataTable with one row per
' article and binds it to the grid. btnIspis_Click passes the grid's current data source to a
' Crystal report, so a result must be shown before it can be printed.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmPregledRobniIzmedjuInventura

    ''' <summary>
    ''' Fills the cost-centre list with active MT rows sorted by name, then preselects the MT stored
    ''' in the user settings under the DefMT key.
    ''' </summary>
    Private Sub frmPregledRobniIzmedjuInventura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'popuni combo Mjesto troška(MT)
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan = 1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        'odaberi default MT
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Puts keyboard focus on the MT list so the user can change it straight away.
        cboMT.Select()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' WinForms raises SelectionChangeCommitted only when the user commits a choice. The default MT
    ''' set in Load does not raise it, so the inventory lists stay empty until the user picks an MT.
    ''' </summary>
    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        ' Any exception while filling the two inventory lists is swallowed, and the lists keep
        ' whatever they held before.
        Try
            ' During binding SelectedValue may be Nothing or a non-key object. Only a numeric id
            ' is used, because it is concatenated straight into the SQL text.
            If IsNumeric(cboMT.SelectedValue) Then
                'popuni comboDatum SLJ inventurama
                cboDoInventure.Text = Nothing
                ' Lists closed inventories (Zakljuceno=1) of the chosen MT with VrstaSkladista 'U'
                ' and VrstaInventure 1. They are ordered newest ID first, so the first item shown
                ' is the latest inventory. Datum is displayed and ID is the value.
                cboDoInventure.DataSource = SelectResult("Select ID, Datum from InventuraG WHERE Zakljuceno=1 and MT=" & CLng(cboMT.SelectedValue) & " and VrstaSkladista = 'U' and VrstaInventure = 1  ORDER BY ID DESC", Nothing, True)
                cboDoInventure.DisplayMember = "Datum"
                cboDoInventure.ValueMember = "ID"
            End If
            If IsNumeric(cboMT.SelectedValue) Then
                'popuni comboDatum PRETH inventurama
                cboOdInventure.Text = Nothing
                ' The start list runs its own query with the same filter instead of sharing the
                ' end list's data. Two combos bound to one list object share a binding position
                ' and would always select the same item. Both lists start on the newest inventory,
                ' so the user must move the start back to get a real period.
                cboOdInventure.DataSource = SelectResult("Select ID, Datum from InventuraG WHERE Zakljuceno=1 and MT=" & CLng(cboMT.SelectedValue) & " and VrstaSkladista = 'U' and VrstaInventure = 1  ORDER BY ID DESC", Nothing, True)
                cboOdInventure.DisplayMember = "Datum"
                cboOdInventure.ValueMember = "ID"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the consumption table for the chosen MT and inventory pair. It runs three aggregate
    ''' queries per article, fills a 23-value scratch array from them, copies the array into one
    ''' DataRow and finally binds the table to the grid.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        'deklaracije
        Dim dtDatuminventura As DataTable = Nothing ' DataTable Datum inventure
        ' Holds 23 slots, indexes 0 to 22, in the same order as the dtBUD columns added below. The
        ' same array is reused for every article, and every slot is overwritten on each pass.
        Dim NovaVrijednost(22) As Object
        Dim myCMD As String
        Dim PocetniDatum As Date
        Dim ZavrsniDatum As Date
        Dim dtBUD As DataTable
        Dim colBUD_RB As DataColumn                         ' redni broj       
        Dim colBUD_ArtiklID As DataColumn                          ' Šifra artikla
        Dim colBUD_NazivArtikla As DataColumn                    ' Naziv artikla        
        Dim BUD_InvRazlikaKol As DataColumn
        Dim BUD_InvRazlikaVrijednost As DataColumn
        Dim BUD_InvRazlikaProsCijena As DataColumn
        Dim BUD_MprNormKolicina As DataColumn
        Dim BUD_MprNormNabava As DataColumn
        Dim BUD_MprNormProsNabava As DataColumn
        Dim BUD_OtpisiKolicina As DataColumn
        Dim BUD_OtpisiNabava As DataColumn
        Dim BUD_OtpisiProsNabava As DataColumn
        Dim BUD_RazlikaKolicina As DataColumn
        Dim BUD_RazlikaNabava As DataColumn
        Dim BUD_RazlikaProsNabava As DataColumn
        Dim BUD_KaloPosto As DataColumn
        Dim BUD_KaloKolicina As DataColumn
        Dim BUD_KaloNabava As DataColumn
        Dim BUD_OporezivoKolicina As DataColumn
        Dim BUD_OporezivoNabava As DataColumn
        Dim BUD_StopaPDV As DataColumn
        Dim BUD_PDV As DataColumn
        Dim BUD_Hrana As DataColumn
        Dim drBUD As DataRow

        Dim TmpDta As DataTable = Nothing

        Try


            ' If an inventory list has no selection, CLng(Nothing) gives 0 and the query returns
            ' no rows. Rows(0) then throws, and the Catch block reports the error.
            dtDatuminventura = modSmartOffice.SelectResult("Select Datum from InventuraG where ID=" & CLng(cboOdInventure.SelectedValue), Nothing, True)
            PocetniDatum = dtDatuminventura.Rows(0).Item("Datum")

            dtDatuminventura = modSmartOffice.SelectResult("Select Datum from InventuraG where ID=" & CLng(cboDoInventure.SelectedValue), Nothing, True)
            ZavrsniDatum = dtDatuminventura.Rows(0).Item("Datum")
            ' Only the order of the two dates is checked. Choosing the same inventory twice
            ' passes, and the inventory terms then cancel each other out.
            If PocetniDatum > ZavrsniDatum Then
                Throw New Exception("Početna inventura je kasnija od završne.")
            End If

            'pokaži poruku čekanja
            modSmartOffice.poruka_radim(False, "", "")
            ' Lets the wait message paint before the per-article loop blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()

            ' The date table variable is reused for the article list: Vrsta 2 or 3, sorted by
            ' name. RB therefore follows alphabetical order.
            myCMD = "Select ID, Naziv, Hrana, Porez, Kalo from Artikli where Vrsta=2 or Vrsta=3 order by Naziv"
            dtDatuminventura = modSmartOffice.SelectResult(myCMD, Nothing, True)
            ' Result table, built in memory. It is rebuilt on every click, so earlier results are
            ' never mixed in.
            dtBUD = New DataTable("DT")

            ' Šifra artikla
            colBUD_ArtiklID = New DataColumn("IDArtikla", GetType(System.Int64))
            colBUD_RB = New DataColumn("RB", GetType(System.Int64))
            colBUD_NazivArtikla = New DataColumn("NazivArtikla", GetType(String))
            BUD_InvRazlikaKol = New DataColumn("InvRazlikaKol", GetType(Decimal))
            BUD_InvRazlikaVrijednost = New DataColumn("InvRazlikaVrijednost", GetType(Decimal))
            BUD_InvRazlikaProsCijena = New DataColumn("InvRazlikaProsCijena", GetType(Decimal))
            BUD_MprNormKolicina = New DataColumn("MprNormKolicina", GetType(Decimal))
            BUD_MprNormNabava = New DataColumn("MprNormNabava", GetType(Decimal))
            BUD_MprNormProsNabava = New DataColumn("MprNormProsNabava", GetType(Decimal))
            BUD_OtpisiKolicina = New DataColumn("OtpisiKolicina", GetType(Decimal))
            BUD_OtpisiNabava = New DataColumn("OtpisiNabava", GetType(Decimal))
            BUD_OtpisiProsNabava = New DataColumn("OtpisiProsNabava", GetType(Decimal))
            BUD_RazlikaKolicina = New DataColumn("RazlikaKolicina", GetType(Decimal))
            BUD_RazlikaNabava = New DataColumn("RazlikaNabava", GetType(Decimal))
            BUD_RazlikaProsNabava = New DataColumn("RazlikaProsNabava", GetType(Decimal))
            BUD_KaloPosto = New DataColumn("KaloPosto", GetType(Decimal))
            BUD_KaloKolicina = New DataColumn("KaloKolicina", GetType(Decimal))
            BUD_KaloNabava = New DataColumn("KaloNabava", GetType(Decimal))
            BUD_OporezivoKolicina = New DataColumn("OporezivoKolicina", GetType(Decimal))
            BUD_OporezivoNabava = New DataColumn("OporezivoNabava", GetType(Decimal))
            BUD_StopaPDV = New DataColumn("StopaPDV", GetType(Decimal))
            BUD_PDV = New DataColumn("Pdv", GetType(Decimal))
            BUD_Hrana = New DataColumn("Hrana", GetType(Boolean))

            ' Rows are later filled by column name, so this order only fixes how the grid shows
            ' the columns.
            dtBUD.Columns.Add(colBUD_ArtiklID)
            dtBUD.Columns.Add(colBUD_RB)
            dtBUD.Columns.Add(colBUD_NazivArtikla)
            dtBUD.Columns.Add(BUD_InvRazlikaKol)
            dtBUD.Columns.Add(BUD_InvRazlikaVrijednost)
            dtBUD.Columns.Add(BUD_InvRazlikaProsCijena)
            dtBUD.Columns.Add(BUD_MprNormKolicina)
            dtBUD.Columns.Add(BUD_MprNormNabava)
            dtBUD.Columns.Add(BUD_MprNormProsNabava)
            dtBUD.Columns.Add(BUD_OtpisiKolicina)
            dtBUD.Columns.Add(BUD_OtpisiNabava)
            dtBUD.Columns.Add(BUD_OtpisiProsNabava)
            dtBUD.Columns.Add(BUD_RazlikaKolicina)
            dtBUD.Columns.Add(BUD_RazlikaNabava)
            dtBUD.Columns.Add(BUD_RazlikaProsNabava)
            dtBUD.Columns.Add(BUD_KaloPosto)
            dtBUD.Columns.Add(BUD_KaloKolicina)
            dtBUD.Columns.Add(BUD_KaloNabava)
            dtBUD.Columns.Add(BUD_OporezivoKolicina)
            dtBUD.Columns.Add(BUD_OporezivoNabava)
            dtBUD.Columns.Add(BUD_StopaPDV)
            dtBUD.Columns.Add(BUD_PDV)
            dtBUD.Columns.Add(BUD_Hrana)

            ' Runs once per article. Each pass makes three database round trips, so the run time
            ' grows with the number of articles. With no matching articles the loop is skipped and
            ' an empty table is bound.
            For A = 0 To dtDatuminventura.Rows.Count - 1

                '1. SEGMENT - artikli u inventuri
                '----------------------------------------------------------------------------
                'selektiraj na artiklu prešlu količinu i prosječnu nabavu(ako nema prošle količine ili to nije zadnja inventura) te dodaj sadržaj za svaki artikl koji je u inventuri
                myCMD = " select sum(kol) as kolicina, sum(NV) as Nabava from ( " & _
             " select sum(InventuraS.KolicinaPoslije) as Kol, sum(InventuraS.NC*InventuraS.KolicinaPoslije) as NV " & _
             " from InventuraG INNER JOIN  InventuraS on InventuraG.ID=InventuraS.ID " & _
             " Where InventuraG.ID = " & CLng(cboOdInventure.SelectedValue) & " And InventuraG.VrstaInventure = 1 And InventuraG.MT = " & CLng(cboMT.SelectedValue) & _
             " And InventuraS.IDArtikla = " & CLng(dtDatuminventura.Rows(A).Item("ID")) & _
             " UNION ALL " & _
             " select sum(-InventuraS.KolicinaPoslije) as Kol, sum(-InventuraS.NC*InventuraS.KolicinaPoslije) as NV " & _
             " from InventuraG INNER JOIN  InventuraS on InventuraG.ID=InventuraS.ID " & _
             " Where InventuraG.ID = " & CLng(cboDoInventure.SelectedValue) & " And InventuraG.VrstaInventure = 1 And InventuraG.MT = " & CLng(cboMT.SelectedValue) & _
             " And InventuraS.IDArtikla = " & CLng(dtDatuminventura.Rows(A).Item("ID")) & _
             " UNION ALL " & _
             " select SUM (PrimkeS.Kolicina) as Kol, sum(PrimkeS.NC*PrimkeS.Kolicina) as NV " & _
             " from PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
             " where PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 and PrimkeG.Datum between '" & Format(PocetniDatum, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(ZavrsniDatum, "yyyy-MM-dd HH:mm:ss") & "' and MT = " & CLng(cboMT.SelectedValue) & _
             " And PrimkeS.IDArtikla = " & CLng(dtDatuminventura.Rows(A).Item("ID")) & _
             " UNION ALL " & _
             " select SUM (-PovratS.Kolicina) as Kol, sum(-PovratS.NC*PovratS.Kolicina) as NV " & _
             " from PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave " & _
             " where PovratG.Zakljuceno=1 and PovratG.Storno=0 and PovratG.Datum between '" & Format(PocetniDatum, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(ZavrsniDatum, "yyyy-MM-dd HH:mm:ss") & "' and PovratG.MT = " & CLng(cboMT.SelectedValue) & _
             " And PovratS.IDArtikla = " & CLng(dtDatuminventura.Rows(A).Item("ID")) & _
             " UNION ALL " & _
             " select SUM (-MedjusklS.Kolicina) as Kol, sum(-MedjusklS.NC*MedjusklS.Kolicina) as NV " & _
             " from MedjusklG inner join MedjusklS  on MedjusklG.ID=MedjusklS.IDGlave " & _
             " where MedjusklG.Datum between '" & Format(PocetniDatum, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(ZavrsniDatum, "yyyy-MM-dd HH:mm:ss") & "' and MedjusklG.Ulaz = 0 And MedjusklG.Otpremno = " & CLng(cboMT.SelectedValue) & _
             " And MedjusklS.IDArtikla = " & CLng(dtDatuminventura.Rows(A).Item("ID")) & " and Zakljuceno=1 and Storno=0 " & _
             " UNION ALL " & _
             " select SUM (MedjusklS.Kolicina) as Kol, sum(MedjusklS.NC*MedjusklS.Kolicina) as NV  " & _
             " from MedjusklG inner join MedjusklS  on MedjusklG.ID=MedjusklS.IDGlave " & _
             " where MedjusklG.Datum between '" & Format(PocetniDatum, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(ZavrsniDatum, "yyyy-MM-dd HH:mm:ss") & "' and MedjusklG.Ulaz=1 and MedjusklG.Dopremno=" & CLng(cboMT.SelectedValue) & _
             " and MedjusklS.IDArtikla=" & CLng(dtDatuminventura.Rows(A).Item("ID")) & " and Zakljuceno=1 and Storno=0 " & _
             ") a"

                ' The union has six branches, each signed so that their total is the amount used.
                ' Opening inventory and receipts count plus. Closing inventory and returns count
                ' minus. Transfers out count minus and transfers in count plus. Example: 20 at the
                ' start, 15 received, 25 at the end gives 10 used. Document dates are filtered
                ' with BETWEEN, so documents at the exact inventory timestamps are included.
                TmpDta = modSmartOffice.SelectResult(myCMD, Nothing, True)

                ' SUM over no rows yields NULL, so an article with no movement gets 0 instead of
                ' DBNull. IIf evaluates both arms, which is harmless here because reading Item
                ' does not throw.
                NovaVrijednost(3) = IIf(IsDBNull(TmpDta.Rows(0).Item("Kolicina")), 0, TmpDta.Rows(0).Item("Kolicina"))
                NovaVrijednost(4) = IIf(IsDBNull(TmpDta.Rows(0).Item("Nabava")), 0, TmpDta.Rows(0).Item("Nabava"))
                ' Average cost is value divided by quantity, with a guard against dividing by
                ' zero. Example: 10 used at a value of 50 gives 5.
                If NovaVrijednost(3) = 0 Then
                    NovaVrijednost(5) = 0
                Else
                    NovaVrijednost(5) = NovaVrijednost(4) / NovaVrijednost(3)
                End If

                '2. SEGMENT - normirani artikli
                '----------------------------------------------------------------------------
                ' selektor na artiklu kotristi u Mpr za proizvodnje na osnovu definisanih normativa
                myCMD = " select sum(kol) as kolicina, sum(NV) as Nabava from ( " & _
             " Select SUM(MprNorm.Kolicina*MprNorm.Normativ) as kol, sum(MprNorm.NC*MprNorm.Kolicina*MprNorm.Normativ) as NV " & _
             " from MPRGlava inner join MPRNorm on MPRGlava.ID=MPRNorm.Id " & _
             " WHERE MprGlava.Datum between '" & Format(PocetniDatum, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(ZavrsniDatum, "yyyy-MM-dd HH:mm:ss") & "' and MPRGlava.MT = " & CLng(cboMT.SelectedValue) & " And MPRNorm.IDSastojka = " & CLng(dtDatuminventura.Rows(A).Item("ID")) & _
             " UNION ALL " & _
             " Select SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as Kol, sum(ProizvodnjaN.NC*ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as NV " & _
             " from ProizvodnjaG inner join ProizvodnjaN on ProizvodnjaG.ID=ProizvodnjaN.Id " & _
             " where ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0 and ProizvodnjaG.Datum between '" & Format(PocetniDatum, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(ZavrsniDatum, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.MT = " & CLng(cboMT.SelectedValue) & " And ProizvodnjaN.IDSastojka = " & CLng(dtDatuminventura.Rows(A).Item("ID")) & _
             " ) a"

                ' Normative use adds MPR lines (Kolicina × Normativ) and closed, non-cancelled
                ' production lines (Kolicina × NormativNetto), both matched on IDSastojka. Each
                ' value multiplies by the NC stored on the normative row.
                TmpDta = modSmartOffice.SelectResult(myCMD, Nothing, True)

                NovaVrijednost(6) = IIf(IsDBNull(TmpDta.Rows(0).Item("Kolicina")), 0, TmpDta.Rows(0).Item("Kolicina"))
                NovaVrijednost(7) = IIf(IsDBNull(TmpDta.Rows(0).Item("Nabava")), 0, TmpDta.Rows(0).Item("Nabava"))

                If NovaVrijednost(6) = 0 Then
                    NovaVrijednost(8) = 0
                Else
                    NovaVrijednost(8) = NovaVrijednost(7) / NovaVrijednost(6)
                End If

                '3. SEGMENT - otpisani artikli
                '----------------------------------------------------------------------------
                myCMD = "Select sum(Kolicina) as Kolicina, sum (Kolicina*NC) as Nabava from OtpisG inner join OtpisS on OtpisG.ID=OtpisS.IDGlave " & _
             " where OtpisG.Zakljuceno=1 and OtpisG.Storno=0 and OtpisG.Datum between '" & Format(PocetniDatum, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(ZavrsniDatum, "yyyy-MM-dd HH:mm:ss") & "' and OtpisG.MT=" & CLng(cboMT.SelectedValue) & " and OtpisS.IDArtikla=" & CLng(dtDatuminventura.Rows(A).Item("ID"))

                ' Write-offs count only closed, non-cancelled documents of this MT within the
                ' period.
                TmpDta = modSmartOffice.SelectResult(myCMD, Nothing, True)

                NovaVrijednost(9) = IIf(IsDBNull(TmpDta.Rows(0).Item("Kolicina")), 0, TmpDta.Rows(0).Item("Kolicina"))
                NovaVrijednost(10) = IIf(IsDBNull(TmpDta.Rows(0).Item("Nabava")), 0, TmpDta.Rows(0).Item("Nabava"))

                If NovaVrijednost(9) = 0 Then
                    NovaVrijednost(11) = 0
                Else
                    NovaVrijednost(11) = NovaVrijednost(10) / NovaVrijednost(9)
                End If

                '4. SEGMENT - Razlika
                '----------------------------------------------------------------------------
                NovaVrijednost(12) = NovaVrijednost(3) - NovaVrijednost(6) - NovaVrijednost(9)
                ' Difference is total use minus normative use minus write-offs. Example: 10/50
                ' used, 6/30 normative and 1/5 written off give 3 in quantity and 15 in value.
                NovaVrijednost(13) = NovaVrijednost(4) - NovaVrijednost(7) - NovaVrijednost(10)

                ' Average cost for the difference is taken over the sums of all three groups, not
                ' 13 divided by 12. Example: (50+30+5)/(10+6+1) = 85/17 = 5.
                If (NovaVrijednost(3) + NovaVrijednost(6) + NovaVrijednost(9)) = 0 Then
                    NovaVrijednost(14) = 0
                Else
                    NovaVrijednost(14) = (NovaVrijednost(4) + NovaVrijednost(7) + NovaVrijednost(10)) / (NovaVrijednost(3) + NovaVrijednost(6) + NovaVrijednost(9))
                End If


                '6. SEGMENT - Kalo           
                '----------------------------------------------------------------------------
                NovaVrijednost(0) = dtDatuminventura.Rows(A).Item("ID")
                ' RB is the one-based loop index.
                NovaVrijednost(1) = A + 1
                NovaVrijednost(2) = dtDatuminventura.Rows(A).Item("Naziv")

                ' Kalo procent  
                NovaVrijednost(15) = dtDatuminventura.Rows(A).Item("Kalo")
                ' Kalo kolicina 
                NovaVrijednost(16) = NovaVrijednost(15) * NovaVrijednost(3) / 100
                ' Kalo vrijednost 
                NovaVrijednost(17) = NovaVrijednost(16) * NovaVrijednost(14)


                '7. SEGMENT - Oporezivo           
                '----------------------------------------------------------------------------
                If NovaVrijednost(12) > NovaVrijednost(16) And (NovaVrijednost(3) - NovaVrijednost(6) - NovaVrijednost(9)) > 0 Then
                    'ostane kolicine debitibezKala
                    NovaVrijednost(18) = NovaVrijednost(12) - NovaVrijednost(16)
                    ' Reached only when the difference is greater than the kalo quantity and also
                    ' positive; the second test recomputes slot 12. Example: 3 − 0.2 = 2.8
                    ' taxable, times 5 gives 14.
                    NovaVrijednost(19) = NovaVrijednost(18) * NovaVrijednost(14)


                    NovaVrijednost(20) = PDVStopa(dtDatuminventura.Rows(A).Item("Porez"))
                    ' The result of PDVStopa for the article's Porez is used as a percentage.
                    ' Example: 14 × 25 / 100 gives 3.5.
                    NovaVrijednost(21) = NovaVrijednost(19) * PDVStopa(dtDatuminventura.Rows(A).Item("Porez")) / 100


                    NovaVrijednost(22) = dtDatuminventura.Rows(A).Item("Hrana")
                Else
                    ' When the difference does not exceed kalo, the taxable amounts and the VAT
                    ' are zero. The rate and Hrana are still filled so every row is complete for
                    ' the report.
                    NovaVrijednost(18) = 0
                    NovaVrijednost(19) = 0
                    NovaVrijednost(20) = PDVStopa(dtDatuminventura.Rows(A).Item("Porez"))

                    NovaVrijednost(21) = 0
                    NovaVrijednost(22) = dtDatuminventura.Rows(A).Item("Hrana")
                End If


                ' Each array slot is copied into the column of the same position by name. Late
                ' binding converts the Object values to the column types.
                drBUD = dtBUD.NewRow
                drBUD.Item("IDArtikla") = NovaVrijednost(0)
                drBUD.Item("RB") = NovaVrijednost(1)
                drBUD.Item("NazivArtikla") = NovaVrijednost(2)
                drBUD.Item("InvRazlikaKol") = NovaVrijednost(3)
                drBUD.Item("InvRazlikaVrijednost") = NovaVrijednost(4)
                drBUD.Item("InvRazlikaProsCijena") = NovaVrijednost(5)
                drBUD.Item("MprNormKolicina") = NovaVrijednost(6)
                drBUD.Item("MprNormNabava") = NovaVrijednost(7)
                drBUD.Item("MprNormProsNabava") = NovaVrijednost(8)
                drBUD.Item("OtpisiKolicina") = NovaVrijednost(9)
                drBUD.Item("OtpisiNabava") = NovaVrijednost(10)
                drBUD.Item("OtpisiProsNabava") = NovaVrijednost(11)
                drBUD.Item("RazlikaKolicina") = NovaVrijednost(12)
                drBUD.Item("RazlikaNabava") = NovaVrijednost(13)
                drBUD.Item("RazlikaProsNabava") = NovaVrijednost(14)
                drBUD.Item("KaloPosto") = NovaVrijednost(15)
                drBUD.Item("KaloKolicina") = NovaVrijednost(16)
                drBUD.Item("KaloNabava") = NovaVrijednost(17)
                drBUD.Item("OporezivoKolicina") = NovaVrijednost(18)
                drBUD.Item("OporezivoNabava") = NovaVrijednost(19)
                drBUD.Item("StopaPDV") = NovaVrijednost(20)
                ' "PDV" finds the column created as "Pdv" because DataTable column lookup falls
                ' back to a case-insensitive match.
                drBUD.Item("PDV") = NovaVrijednost(21)
                drBUD.Item("Hrana") = NovaVrijednost(22)
                dtBUD.Rows.Add(drBUD)
            Next

            ' Binding is the last step inside the Try, so after a failure the grid keeps the
            ' previous result. btnIspis_Click prints whatever is bound here.
            dgvPregledRobno.DataSource = dtBUD

            'makni poruku čekanja
            modSmartOffice.poruka_radim(True, "", "")

        Catch ex As Exception
            ' Every failure lands here, including the date-order check and a missing inventory
            ' row. It hides the wait message and shows the exception text under a localized
            ' caption.
            modSmartOffice.poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(3382, "GREŠKA"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Prints the currently bound result through a Crystal report. It fills the report's caption,
    ''' company-header and period parameters and then opens the shared viewer form.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        modSmartOffice.poruka_radim(False, "", "")
        System.Windows.Forms.Application.DoEvents()
        Dim report As New rptPregledUtroskaImedjuInventura

        Try
            ' Uses the grid's data source as it is, so the report shows the last result built by
            ' btnPrikazi_Click.
            report.SetDataSource(dgvPregledRobno.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = report

            ' Every caption parameter is resolved through ml_string, each with a numeric key and
            ' the text given beside it. A report parameter left without a value would make the
            ' viewer prompt for it.
            report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            report.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            report.SetParameterValue("mCjelokupnaPotrosnja", ml_string(6689, "CJELOKUPNA POTROŠNJA"))
            report.SetParameterValue("mPoNormativima", ml_string(6690, "PO NORMATIVIMA"))
            report.SetParameterValue("mOtpisi", ml_string(5628, "OTPISI"))
            report.SetParameterValue("mRazlika", ml_string(6691, "RAZLIKA"))
            report.SetParameterValue("mKalo", ml_string(6692, "KALO"))
            report.SetParameterValue("mOporezivo", ml_string(6693, "OPOREZIVO"))
            report.SetParameterValue("mPorez", ml_string(6694, "POREZ"))
            report.SetParameterValue("mRB", ml_string(57, "RB"))
            report.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
            ' The same three captions are set again under numbered names, one set per column group
            ' in the report. Groups 4 and 5 receive only Kol and Vrijednost.
            report.SetParameterValue("mKol", ml_string(6695, "Kol"))
            report.SetParameterValue("mVrijednost", ml_string(2891, "Vrijednost"))
            report.SetParameterValue("mProsNC", ml_string(6696, "Pros. NC"))
            report.SetParameterValue("mKol1", ml_string(6695, "Kol"))
            report.SetParameterValue("mVrijednost1", ml_string(2891, "Vrijednost"))
            report.SetParameterValue("mProsNC1", ml_string(6696, "Pros. NC"))
            report.SetParameterValue("mKol2", ml_string(6695, "Kol"))
            report.SetParameterValue("mVrijednost2", ml_string(2891, "Vrijednost"))
            report.SetParameterValue("mProsNC2", ml_string(6696, "Pros. NC"))
            report.SetParameterValue("mKol3", ml_string(6695, "Kol"))
            report.SetParameterValue("mVrijednost3", ml_string(2891, "Vrijednost"))
            report.SetParameterValue("mProsNC3", ml_string(6696, "Pros. NC"))
            report.SetParameterValue("mKol4", ml_string(6695, "Kol"))
            report.SetParameterValue("mVrijednost4", ml_string(2891, "Vrijednost"))
            report.SetParameterValue("mKol5", ml_string(6695, "Kol"))
            report.SetParameterValue("mVrijednost5", ml_string(2891, "Vrijednost"))
            report.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            report.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))
            report.SetParameterValue("NaslovDokumenta", ml_string(6697, "PREGLED UTROŠKA SASTOJKA IZMEĐU DVIJE INVENTURE"))

            ' The company header comes from module-level values and is passed through unchanged.
            report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            report.SetParameterValue("Tel", mTelefon)
            report.SetParameterValue("Fax", mFax)
            report.SetParameterValue("Ziro", mZiro)
            report.SetParameterValue("MB", mOIB)

            report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            report.SetParameterValue("mFax", "Fax:")
            report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            report.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' The footer joins the application version (major.minor.build), the machine name, the
            ' user name and the current time formatted dd.MM.yyyy HH:mm:ss.
            report.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            ' The MT and period headers are read from the combos' display text at print time, not
            ' stored with the table built by btnPrikazi_Click.
            report.SetParameterValue("MT", cboMT.Text)
            report.SetParameterValue("DatumOd", cboOdInventure.Text)
            report.SetParameterValue("DatumDo", cboDoInventure.Text)

            frmCR.WindowState = FormWindowState.Maximized
            ' The viewer is maximized first and then shown without blocking, so this form stays
            ' usable.
            frmCR.Show()
            modSmartOffice.poruka_radim(True, "", "")

        Catch ex As Exception
            ' Hides the wait message on failure and shows the error text.
            modSmartOffice.poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(3382, "GREŠKA"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The styling and localizer calls come after InitializeComponent so that the form's controls
    ''' already exist when postavi_boje receives the form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so assigning it here changes
        ' localization for every DevExpress editor in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
