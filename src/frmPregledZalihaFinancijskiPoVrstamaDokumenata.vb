' Builds a per-MT value summary for a date range. For each selected MT, PrikazOdDatuma runs one
' SUM query per document table (quantity times price over closed, non-cancelled headers), puts the
' results into one row of an in-memory DataTable, and adds opening and closing amounts from the
' stored procedure StanjeiNCnaDanNew through StanjeNaDan. The radio buttons choose the branch:
' warehouse type 'U', valued at NC, or 'T', valued mostly at mpc. SrediGrid formats the bound
' grid, and btnIspis_Click prints the same table. btnAzuriraj_Click rescales NC on one MT's MPR
' documents by the factor PrikazOdDatuma proposes.
Imports DevExpress.XtraEditors

Public Class frmPregledZalihaFinancijskiPoVrstamaDokumenata
    Public Sub New()
        InitializeComponent()
        ' postavi_boje is given the form itself and returns the colour to use. Localizer.Active is
        ' a shared DevExpress property, so this assignment affects every DevExpress editor in the
        ' process, not only this form.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sets the form's defaults from stored user settings before anything is shown: the warehouse
    ''' type, the default MT and the current calendar month as the date range.
    ''' </summary>
    Private Sub frmPregledZalihaFinancijskiPoVrstamaDokumenata_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetSetting falls back to "0" when the key is missing, so a fresh install selects
        ' rbTrgovina. Only the values "0" and "2" select it; any other stored text, including "1",
        ' selects rbUgostiteljstvo.
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
            Me.rbTrgovina.Checked = True
        Else
            Me.rbUgostiteljstvo.Checked = True
        End If
        ' The UNION adds a synthetic row with MT 0 that PrikazOdDatuma treats as "all active MTs".
        ' UNION removes duplicates, so the row appears once although it is selected once per MT
        ' row. "order by 1" puts 0 first as long as real MT values are positive. If the MT table
        ' has no rows at all, the synthetic row is not produced either.
        Dim pomDT As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by 1", Nothing, True)
        cboMT.DataSource = pomDT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Val reads only the leading numeric part of the stored text, so a missing or non-numeric
        ' DefMT becomes 0 and selects the "all" row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The date string is implicitly converted back to a Date. For example, any day in a
        ' leap-year February gives the range 1 Feb 00:00:00 to 29 Feb 23:59:59, because
        ' DaysInMonth returns 29.
        Me.dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1) & " 00:00:00"
        Me.dtpDatum.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month)) & " 23:59:59"
    End Sub
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        PrikazOdDatuma()
    End Sub
    ''' <summary>
    ''' Produces one DTSum row per MT. Movement columns are signed so that inflows are positive and
    ''' outflows negative: every outgoing query wraps its SUM in a minus. StanjeOd plus all movement
    ''' columns should then be comparable with Stanje. The whole run is inside one Try, so any query
    ''' error stops the loop and shows the message instead of a partial grid.
    ''' </summary>
    Private Sub PrikazOdDatuma()
        Dim DTSum As New DataTable
        DTSum.Columns.Add(New DataColumn("MT", GetType(System.Int64)))
        DTSum.Columns.Add(New DataColumn("NazivMT", GetType(System.String)))
        DTSum.Columns.Add(New DataColumn("StanjeOd", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("Inventura", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("Primke", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("Povrat", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("Otpis", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("MSU", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("MSI", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("Racuni", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("Uskladjenje", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("Zapisnik", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("Stanje", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("SasUlaz", GetType(System.Decimal)))
        DTSum.Columns.Add(New DataColumn("SasIzlaz", GetType(System.Decimal)))
        Dim DTmt As DataTable = Nothing
        Dim DT As DataTable = Nothing
        ' Formatting with a literal time and converting back to Date pins the start bound to
        ' midnight. The end bound in the queries below uses dtpDatum.Value as it stands, including
        ' its time of day.
        Dim datOd As Date = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")
        Dim DtRac As DataTable = Nothing
        Dim MPC_Iznos As Decimal = Decimal.Zero
        Dim MPC_Rabat As Decimal = Decimal.Zero
        Try
            ' poruka_radim(False, …) shows the busy indicator, and DoEvents lets it paint before
            ' the synchronous queries block the UI thread.
            poruka_radim(False, "", "")
            Application.DoEvents()
            ' SelectedValue 0 is the synthetic "all" row, which is limited to active MTs. Any
            ' other value is queried directly without the Aktivan filter.
            If Me.cboMT.SelectedValue = 0 Then
                DTmt = SelectResult("Select MT,NazivMT From MT where Aktivan=1 order by MT", Nothing, True)
            Else
                DTmt = SelectResult("Select MT,NazivMT From MT where mt=" & CLng(Me.cboMT.SelectedValue), Nothing, True)
            End If
            For o As Integer = 0 To DTmt.Rows.Count - 1
                ' MPC_Iznos and MPC_Rabat are reused across MTs, so they are reset here to keep
                ' one MT's sales total from carrying into the next row.
                MPC_Iznos = 0
                MPC_Rabat = 0
                Dim DR As DataRow = DTSum.NewRow
                DR.Item("MT") = DTmt.Rows(o).Item("MT")
                DR.Item("NazivMT") = DTmt.Rows(o).Item("NazivMT")
                ' Every query below is an aggregate with no GROUP BY, so it always returns exactly
                ' one row. Rows(0) is therefore always present, and its Izn is DBNull when no
                ' documents match; each If maps that to 0. The "+ 0" forces a numeric value that &
                ' then appends as a number.
                If rbUgostiteljstvo.Checked Then
                    '***************************************************** I N V E N T U R A ************************************************************
                    DT = SelectResult("select sum((kolicinaPoslije-kolicinaPrije)*NC) as Izn from InventuraS inner Join InventuraG on InventuraG.ID=InventuraS.ID where Zakljuceno=1 and storno=0 and VrstaInventure=1 and vrstaSkladista='U' AND InventuraG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and InventuraG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and InventuraG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' Inventory rows with VrstaInventure=1 are valued by the count difference. For
                    ' example, kolicinaPrije 10, kolicinaPoslije 8 and NC 3 give (8-10)*3 = -6.
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("Inventura") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("Inventura") = 0
                    End If
                    '***************************************************** I N V E N T U R A ************************************************************
                    '***************************************************** P R I M K E **************************************************************
                    DT = SelectResult("select sum(kolicina*NC) as Izn from PrimkeG inner Join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave inner join Artikli on PrimkeS.IDArtikla=Artikli.ID where (Artikli.vrsta <> 1 and Artikli.Vrsta <> 5) and PrimkeG.Zakljuceno=1 and PrimkeG.storno=0 and PrimkeG.vrstaSkladista='U' AND PrimkeG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and PrimkeG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and PrimkeG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' The receipt sum above joins Artikli and leaves out articles of Vrsta 1 and
                    ' 5, so those articles never add to Primke in the 'U' branch.
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("Primke") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("Primke") = 0
                    End If
                    '***************************************************** P R I M K E **************************************************************
                    '***************************************************** P O V R A T I ************************************************************
                    Dim PovratIzn As Decimal = Decimal.Zero
                    ' PovratG and OtpremnicaG are summed separately and then added into the single
                    ' Povrat column. Both are negated as outflows.
                    DT = SelectResult("select -sum(kolicina*NC) as Izn from PovratG inner Join PovratS on PovratG.ID=PovratS.IDGlave where Zakljuceno=1 and storno=0 and vrstaSkladista='U' AND PovratG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and PovratG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and PovratG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        PovratIzn = DT.Rows(0).Item("Izn")
                    Else
                        PovratIzn = Decimal.Zero
                    End If
                    Dim OtpremnicaIzn As Decimal = Decimal.Zero
                    ' This query has no vrstaSkladista filter; the article Vrsta list alone
                    ' decides which dispatch lines count. The 'T' branch uses the complementary
                    ' list (9, 96, 93), and Vrsta 1 and 5 are excluded from both.
                    DT = SelectResult("select -sum(kolicina*NC) as Izn from OtpremnicaG inner Join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID  inner join Artikli on OtpremnicaS.IDArtikla=Artikli.ID  where Zakljuceno=1 and storno=0 AND OtpremnicaG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and (vrsta <> 9 and vrsta <> 96 and vrsta <> 1 and Vrsta <> 93 and Vrsta <> 5) " & " and OtpremnicaG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpremnicaG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        OtpremnicaIzn = DT.Rows(0).Item("Izn")
                    Else
                        OtpremnicaIzn = Decimal.Zero
                    End If
                    DR.Item("Povrat") = PovratIzn + OtpremnicaIzn
                    '***************************************************** P O V R A T I ************************************************************
                    '***************************************************** O T P I S ************************************************************
                    DT = SelectResult("select -sum(kolicina*NC) as Izn from OtpisG inner Join OtpisS on OtpisG.ID=OtpisS.IDGlave where Zakljuceno=1 and storno=0 and vrstaSkladista='U' AND OtpisG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and OtpisG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpisG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("Otpis") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("Otpis") = 0
                    End If
                    '***************************************************** O T P I S ************************************************************
                    '***************************************************** M S - U L A Z *******************************************************
                    DT = SelectResult("select sum(kolicina*NC) as Izn from MedjusklG inner Join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave where Ulaz=1 and Zakljuceno=1 and storno=0 and vrstaSkladista='U' AND MedjusklG.Dopremno=" & DTmt.Rows(o).Item("MT") + 0 & " and MedjusklG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and MedjusklG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' Transfers are split by direction. Ulaz=1 rows count as inflow for the
                    ' receiving MT (Dopremno), and Ulaz=0 rows below count as negated outflow for
                    ' the sending MT (Otpremno).
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("MSU") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("MSU") = 0
                    End If
                    '***************************************************** M S - U L A Z *******************************************************
                    '***************************************************** M S - I Z L A Z *******************************************************
                    DT = SelectResult("select -sum(kolicina*NC) as Izn from MedjusklG inner Join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave where Ulaz=0 and Zakljuceno=1 and storno=0 and vrstaSkladista='U' AND MedjusklG.Otpremno=" & DTmt.Rows(o).Item("MT") + 0 & " and MedjusklG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and MedjusklG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("MSI") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("MSI") = 0
                    End If
                    '***************************************************** M S - I Z L A Z *******************************************************
                    '***************************************************** R A C U N I *******************************************************
                    DT = SelectResult("select -sum(kolicina*NC) as Izn from MprGlava inner Join MprStavke on MprGlava.ID=MprStavke.ID where (MprStavke.Vrsta <> 9 and MprStavke.Vrsta <> 96 and MprStavke.Vrsta <> 1 and MprStavke.Vrsta <> 5 and MprStavke.Vrsta <> 93)  and MprGlava.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and MprGlava.Datum >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and MprGlava.Datum <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' MprGlava/MprStavke and RacuniG/RacuniS are two sales document families. Both
                    ' are summed at NC with the same Vrsta exclusions and negated, and the two
                    ' results are added into Racuni. These sales queries filter on Datum only,
                    ' with no Zakljuceno, storno or vrstaSkladista condition.
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        MPC_Iznos = DT.Rows(0).Item("Izn")
                    Else
                        MPC_Iznos = Decimal.Zero
                    End If
                    DT = SelectResult("select -sum(kolicina*NC) as Izn from RacuniG inner Join RacuniS on RacuniG.ID=RacuniS.ID where (RacuniS.Vrsta <> 9 and RacuniS.Vrsta <> 96 and RacuniS.Vrsta <> 1 and RacuniS.Vrsta <> 5 and RacuniS.Vrsta <> 93)  and RacuniG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and RacuniG.Datum >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.Datum <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        MPC_Rabat = DT.Rows(0).Item("Izn")
                    Else
                        MPC_Rabat = Decimal.Zero
                    End If
                    DR.Item("Racuni") = MPC_Iznos + MPC_Rabat
                    '***************************************************** R A C U N I *******************************************************
                    '***************************************************** U S K L A D J E N J E *******************************************************
                    DT = SelectResult("select sum((kolicinaPoslije-kolicinaPrije)*NC) as Izn from InventuraG inner Join InventuraS on InventuraG.ID=InventuraS.ID where Zakljuceno=1 and storno=0 and VrstaInventure=0 and vrstaSkladista='U' AND InventuraG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and InventuraG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and InventuraG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' VrstaInventure=0 rows feed Uskladjenje with the same count-difference
                    ' valuation used for Inventura, which takes the VrstaInventure=1 rows.
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("Uskladjenje") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("Uskladjenje") = 0
                    End If
                    '***************************************************** U S K L A D J E N J E *******************************************************
                    '***************************************************** SAS U L A Z ***********************************************************
                    DT = SelectResult("select sum(kolicina*NC) as Izn from ProizvodnjaG inner Join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave inner join Artikli on Artikli.ID = ProizvodnjaS.IDArtikla where Artikli.Vrsta=3 and Zakljuceno=1 and storno=0 and vrstaSkladista='U' AND ProizvodnjaG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and ProizvodnjaG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' Production output counts only articles of Vrsta 3 here. SasIzlaz below
                    ' removes the ingredients of Vrsta 2 or 3, valued as
                    ' kolicina*NormativNetto*NC. For example, 4 units with NormativNetto 0.25 and
                    ' NC 8 give -8.
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("SasUlaz") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("SasUlaz") = 0
                    End If
                    '***************************************************** SAS U L A Z ***********************************************************
                    '***************************************************** SAS I Z L A Z **********************************************************
                    DT = SelectResult("select -sum(kolicina*NormativNetto*NC) as Izn from ProizvodnjaG inner Join ProizvodnjaN on ProizvodnjaG.ID=ProizvodnjaN.ID inner join Artikli on Artikli.ID = ProizvodnjaN.IDSastojka where (Artikli.Vrsta=2 or Artikli.Vrsta=3) and Zakljuceno=1 and storno=0 and vrstaSkladista='U' AND ProizvodnjaG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and ProizvodnjaG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("SasIzlaz") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("SasIzlaz") = 0
                    End If
                    '***************************************************** SAS I Z L A Z **********************************************************
                    DR.Item("Zapisnik") = 0
                    ' Opening and closing amounts come from the stored procedure rather than from
                    ' the document sums. This makes the row a cross-check: StanjeOd at 00:00:00 of
                    ' the start day, Stanje at 23:59:59 of the end day.
                    DR.Item("StanjeOd") = StanjeNaDan(Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00"), DTmt.Rows(o).Item("MT"))
                    DR.Item("Stanje") = StanjeNaDan(Format(Me.dtpDatum.Value, "yyyy-MM-dd 23:59:59"), DTmt.Rows(o).Item("MT"))
                Else
                    '***************************************************** I N V E N T U R A ************************************************************
                    DT = SelectResult("select sum((kolicinaPoslije-kolicinaPrije)*mpc) as Izn from InventuraS inner Join InventuraG on InventuraG.ID=InventuraS.ID where Zakljuceno=1 and storno=0 and VrstaInventure=1 and vrstaSkladista='T' AND InventuraG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and InventuraG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and InventuraG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' The 'T' branch mirrors the 'U' branch with vrstaSkladista='T' and mpc as the
                    ' price for inventory, receipts, returns, write-offs and transfers.
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("Inventura") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("Inventura") = 0
                    End If
                    '***************************************************** I N V E N T U R A ************************************************************
                    '***************************************************** P R I M K E **************************************************************
                    DT = SelectResult("select sum(kolicina*mpc) as Izn from PrimkeG inner Join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave where Zakljuceno=1 and storno=0 and vrstaSkladista='T' AND PrimkeG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and PrimkeG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and PrimkeG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("Primke") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("Primke") = 0
                    End If
                    '***************************************************** P R I M K E **************************************************************
                    '***************************************************** P O V R A T I ************************************************************
                    Dim PovratIzn As Decimal = Decimal.Zero
                    DT = SelectResult("select -sum(kolicina*mpc) as Izn from PovratG inner Join PovratS on PovratG.ID=PovratS.IDGlave where Zakljuceno=1 and storno=0 and vrstaSkladista='T' AND PovratG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and PovratG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and PovratG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        PovratIzn = DT.Rows(0).Item("Izn")
                    Else
                        PovratIzn = Decimal.Zero
                    End If
                    Dim OtpremnicaIzn As Decimal = Decimal.Zero
                    ' Dispatch lines count here only for articles of Vrsta 9, 96 or 93, the
                    ' complement of the 'U' branch's exclusions, so each such line is counted
                    ' under one warehouse type only.
                    DT = SelectResult("select -sum(kolicina*mpc) as Izn from OtpremnicaG inner Join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID  inner join Artikli on OtpremnicaS.IDArtikla=Artikli.ID  where Zakljuceno=1 and storno=0 AND OtpremnicaG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and (vrsta=9 or vrsta=96 or vrsta=93) " & " and OtpremnicaG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpremnicaG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        OtpremnicaIzn = DT.Rows(0).Item("Izn")
                    Else
                        OtpremnicaIzn = Decimal.Zero
                    End If
                    DR.Item("Povrat") = PovratIzn + OtpremnicaIzn
                    '***************************************************** P O V R A T I ************************************************************
                    '***************************************************** O T P I S ************************************************************
                    DT = SelectResult("select -sum(kolicina*mpc) as Izn from OtpisG inner Join OtpisS on OtpisG.ID=OtpisS.IDGlave where Zakljuceno=1 and storno=0 and vrstaSkladista='T' AND OtpisG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and OtpisG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpisG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("Otpis") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("Otpis") = 0
                    End If
                    '***************************************************** O T P I S ************************************************************
                    '***************************************************** M S - U L A Z *******************************************************
                    DT = SelectResult("select sum(kolicina*mpc) as Izn from MedjusklG inner Join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave where Ulaz=1 and Zakljuceno=1 and storno=0 and vrstaSkladista='T' AND MedjusklG.Dopremno=" & DTmt.Rows(o).Item("MT") + 0 & " and MedjusklG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and MedjusklG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("MSU") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("MSU") = 0
                    End If
                    '***************************************************** M S - U L A Z *******************************************************
                    '***************************************************** M S - I Z L A Z *******************************************************
                    DT = SelectResult("select -sum(kolicina*mpc) as Izn from MedjusklG inner Join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave where Ulaz=0 and Zakljuceno=1 and storno=0 and vrstaSkladista='T' AND MedjusklG.Otpremno=" & DTmt.Rows(o).Item("MT") + 0 & " and MedjusklG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and MedjusklG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("MSI") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("MSI") = 0
                    End If
                    '***************************************************** M S - I Z L A Z *******************************************************
                    '***************************************************** R A C U N I *******************************************************
                    DT = SelectResult(" select -SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as izn " & " from MPRGlava INNER JOIN MPRStavke on mprglava.id=mprstavke.id " & " where mprGlava.MT=" & DTmt.Rows(o).Item("MT") & " and (MPRStavke.Vrsta = 9 or MPRStavke.Vrsta = 96 or MPRStavke.Vrsta = 93) and MprGlava.datum >='" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and MprGlava.Datum <= '" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' Sales are valued at retail with both discounts applied. For example,
                    ' kolicina 2 at mpc 10.00 with a 10 % line Popust and a 5 % header Popust give
                    ' 2*10*0.9*0.95 = 17.10, stored as -17.10. The second query does the same for
                    ' RacuniG/RacuniS, and the two are added.
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        MPC_Iznos = DT.Rows(0).Item("Izn")
                    Else
                        MPC_Iznos = Decimal.Zero
                    End If
                    DT = SelectResult(" select -SUM(RacuniS.kolicina*RacuniS.mpc *(1-RacuniS.Popust/100) * (1-RacuniG.Popust/100)) as izn " & " from RacuniG INNER JOIN RacuniS on RacuniG.id=RacuniS.id " & " where RacuniG.MT=" & DTmt.Rows(o).Item("MT") & " and (RacuniS.Vrsta = 9 or RacuniS.Vrsta = 96 or RacuniS.Vrsta = 93) and RacuniG.datum >='" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.Datum <= '" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        MPC_Rabat = DT.Rows(0).Item("Izn")
                    Else
                        MPC_Rabat = Decimal.Zero
                    End If
                    DR.Item("Racuni") = MPC_Iznos + MPC_Rabat
                    '***************************************************** R A C U N I *******************************************************
                    '***************************************************** U S K L A D J E N J E *******************************************************
                    DT = SelectResult("select sum((kolicinaPoslije-kolicinaPrije)*mpc) as Izn from InventuraG inner Join InventuraS on InventuraG.ID=InventuraS.ID where Zakljuceno=1 and storno=0 and VrstaInventure=0 and vrstaSkladista='T' AND InventuraG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and InventuraG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and InventuraG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("Uskladjenje") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("Uskladjenje") = 0
                    End If
                    '***************************************************** U S K L A D J E N J E *******************************************************
                    '***************************************************** Z A P I S N I K *******************************************************
                    DT = SelectResult("select sum(Zaliha*(novampc-starampc)) as Izn from ZapisnikG inner Join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika where Zakljuceno=1 and storno=0 and vrstaSkladista='T' AND ZapisnikG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and ZapisnikG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and ZapisnikG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' Zapisnik entries revalue existing stock at a price change. For example,
                    ' Zaliha 5 with starampc 10 and novampc 12 gives 5*(12-10) = +10.
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("Zapisnik") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("Zapisnik") = 0
                    End If
                    '***************************************************** Z A P I S N I K *******************************************************
                    '***************************************************** SAS U L A Z ***********************************************************
                    DT = SelectResult("select sum(kolicina*NC) as Izn from ProizvodnjaG inner Join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave inner join Artikli on Artikli.ID = ProizvodnjaS.IDArtikla where Artikli.Vrsta=93 and Zakljuceno=1 and storno=0 and vrstaSkladista='T' AND ProizvodnjaG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and ProizvodnjaG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    ' In this branch production output takes Vrsta 93 articles and ingredients
                    ' take Vrsta 9 or 96. Both stay valued at NC even though the other 'T' columns
                    ' use mpc.
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("SasUlaz") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("SasUlaz") = 0
                    End If
                    '***************************************************** SAS U L A Z ***********************************************************
                    '***************************************************** SAS I Z L A Z **********************************************************
                    DT = SelectResult("select -sum(kolicina*NormativNetto*NC) as Izn from ProizvodnjaG inner Join ProizvodnjaN on ProizvodnjaG.ID=ProizvodnjaN.ID inner join Artikli on Artikli.ID = ProizvodnjaN.IDSastojka where (Artikli.Vrsta=9 or Artikli.Vrsta=96) and Zakljuceno=1 and storno=0 and vrstaSkladista='T' AND ProizvodnjaG.MT=" & DTmt.Rows(o).Item("MT") + 0 & " and ProizvodnjaG.DatumZaklj >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.DatumZaklj <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                    If Not IsDBNull(DT.Rows(0).Item("Izn")) Then
                        DR.Item("SasIzlaz") = DT.Rows(0).Item("Izn")
                    Else
                        DR.Item("SasIzlaz") = 0
                    End If
                    '***************************************************** SAS I Z L A Z **********************************************************
                    DR.Item("StanjeOd") = StanjeNaDan(Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00"), DTmt.Rows(o).Item("MT"))
                    DR.Item("Stanje") = StanjeNaDan(Format(Me.dtpDatum.Value, "yyyy-MM-dd 23:59:59"), DTmt.Rows(o).Item("MT"))
                End If
                ' Each row is added only after all of its columns are filled, so an exception
                ' part-way through an MT leaves no partial row for it.
                DTSum.Rows.Add(DR)
            Next
            dgvPregledZalihaFin.DataSource = DTSum
            ' SrediGrid looks grid columns up by the names DTSum defined, so it must run after the
            ' DataSource assignment.
            Call SrediGrid()
            ' DtRac is filled only for a single selected MT. With the "all" row it stays Nothing,
            ' and the check further down then shows the percentage field.
            If Me.cboMT.SelectedValue <> 0 Then DtRac = SelectResult("Select ID from RacuniG where MT=" & CLng(Me.cboMT.SelectedValue) & " and RacuniG.Datum >= '" & Format(datOd, "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.Datum <='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
            ' Only the first grid row feeds the update panel. With one selected MT that is its
            ' row; with "all" it is the lowest MT. A Racuni of 0 skips the block, which also keeps
            ' the division below from seeing a zero divisor.
            If Me.dgvPregledZalihaFin.Rows(0).Cells("Racuni").Value <> 0 Then
                Dim UkStanje As Decimal = Decimal.Zero
                Dim UkStanjeStvarno As Decimal = Decimal.Zero
                Dim StanjePrijeAzuriranja As Decimal = Decimal.Zero
                Dim MarzaPocetna As Decimal = Decimal.Zero
                UkStanje = Me.dgvPregledZalihaFin.Rows(0).Cells("Stanje").Value
                ' UkStanjeStvarno is the opening amount carried forward by every movement column,
                ' and UkStanje is the closing amount the stored procedure reports.
                UkStanjeStvarno = Me.dgvPregledZalihaFin.Rows(0).Cells("StanjeOd").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("Inventura").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("Primke").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("Povrat").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("Otpis").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("MSU").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("MSI").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("Racuni").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("Uskladjenje").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("Zapisnik").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("SasUlaz").Value + Me.dgvPregledZalihaFin.Rows(0).Cells("SasIzlaz").Value
                StanjePrijeAzuriranja = Me.dgvPregledZalihaFin.Rows(0).Cells("Racuni").Value
                ' The proposed factor spreads the gap between the two totals over the sales value.
                ' For example, UkStanjeStvarno 1200, UkStanje 1000 and Racuni -500 give 1 + (200 /
                ' 500) = 1.4. Racuni is normally negative, hence the minus in the divisor.
                MarzaPocetna = 1 + ((UkStanjeStvarno - UkStanje) / (-StanjePrijeAzuriranja))
                Me.nudStanje.Value = UkStanjeStvarno
                Me.nudRacuni.Value = StanjePrijeAzuriranja
                Me.nudPostoAzuriraj.Value = MarzaPocetna
                Me.btnAzuriraj.Visible = True
                Me.lblStanje.Visible = True
                Me.lblRacuni.Visible = True
                Me.nudStanje.Visible = True
                Me.nudRacuni.Visible = True
                ' When the selected MT has any RacuniG document in the range, the percentage field
                ' is hidden and only the amounts are shown.
                If DtRac IsNot Nothing AndAlso DtRac.Rows.Count > 0 Then 'SVI IZNIMKA
                    Me.lblPostotak.Visible = False
                    Me.nudPostoAzuriraj.Visible = False
                Else
                    Me.lblPostotak.Visible = True
                    Me.nudPostoAzuriraj.Visible = True
                End If
                ' This overrides the Visible = True set above. The update button stays visible
                ' only for the hard-coded user name and ID with the admin flag, and only when a
                ' single MT is selected, so btnAzuriraj_Click never receives MT 0 from this path.
                If gUserName = "Administrator" And gUserID = 99999999 And gAdmin = True And Me.cboMT.SelectedValue <> 0 Then
                    Me.btnAzuriraj.Visible = True
                Else
                    Me.btnAzuriraj.Visible = False
                End If
            End If
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' ml_string(id, text) supplies the caption, with the second argument as the default
            ' text.
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        poruka_radim(True, "", "")
    End Sub
    Private Sub SrediGrid()

        Dim DtMt As New DataColumn("MT", GetType(System.Int64))
        Dim DtNazivMt As New DataColumn("NazivMT", GetType(System.String))
        Dim DtStanjeOd As New DataColumn("StanjeOd", GetType(System.Decimal))
        Dim DtInventura As New DataColumn("Inventura", GetType(System.Decimal))
        Dim DtPrimke As New DataColumn("Primke", GetType(System.Decimal))
        Dim DtPovrat As New DataColumn("Povrat", GetType(System.Decimal))
        Dim DtOtpis As New DataColumn("Otpis", GetType(System.Decimal))
        Dim DtMSU As New DataColumn("MSU", GetType(System.Decimal))
        Dim DtMSI As New DataColumn("MSI", GetType(System.Decimal))
        Dim DtRacuni As New DataColumn("Racuni", GetType(System.Decimal))
        Dim DtUskladjenje As New DataColumn("Uskladjenje", GetType(System.Decimal))
        Dim DtZapisnik As New DataColumn("Zapisnik", GetType(System.Decimal))
        Dim DtStanje As New DataColumn("Stanje", GetType(System.Decimal))
        Dim DtSasUlaz As New DataColumn("SasUlaz", GetType(System.Decimal))
        Dim DtSasIzlaz As New DataColumn("SasIzlaz", GetType(System.Decimal))


        ' DisplayIndex changes only the on-screen order; DTSum and the printed report keep the
        ' DataTable's own column order.
        dgvPregledZalihaFin.Columns("NazivMT").DisplayIndex = 0
        dgvPregledZalihaFin.Columns("StanjeOd").DisplayIndex = 1
        dgvPregledZalihaFin.Columns("Inventura").DisplayIndex = 2
        dgvPregledZalihaFin.Columns("Primke").DisplayIndex = 3
        dgvPregledZalihaFin.Columns("Povrat").DisplayIndex = 4
        dgvPregledZalihaFin.Columns("Otpis").DisplayIndex = 5
        dgvPregledZalihaFin.Columns("MSU").DisplayIndex = 6
        dgvPregledZalihaFin.Columns("MSI").DisplayIndex = 7
        dgvPregledZalihaFin.Columns("Racuni").DisplayIndex = 8
        dgvPregledZalihaFin.Columns("Uskladjenje").DisplayIndex = 9
        dgvPregledZalihaFin.Columns("Zapisnik").DisplayIndex = 10
        dgvPregledZalihaFin.Columns("SasUlaz").DisplayIndex = 11
        dgvPregledZalihaFin.Columns("SasIzlaz").DisplayIndex = 12
        dgvPregledZalihaFin.Columns("Stanje").DisplayIndex = 13

        '*************SAKRJI DEFAULT KOLONE****************
        dgvPregledZalihaFin.Columns("MT").Visible = False
        '*************POSTAVI DIZAJN KOLONA****************
        dgvPregledZalihaFin.Columns("NazivMT").Width = 300
        dgvPregledZalihaFin.Columns("NazivMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Only StanjeOd gets a new header text here; the other columns keep their DataTable column
        ' names as headers.
        dgvPregledZalihaFin.Columns("StanjeOd").HeaderText = "Donos"
        dgvPregledZalihaFin.Columns("StanjeOd").Width = 120
        dgvPregledZalihaFin.Columns("StanjeOd").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("StanjeOd").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("StanjeOd").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("Inventura").Width = 120
        dgvPregledZalihaFin.Columns("Inventura").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("Inventura").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("Inventura").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("Primke").Width = 120
        dgvPregledZalihaFin.Columns("Primke").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("Primke").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("Primke").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("Povrat").Width = 120
        dgvPregledZalihaFin.Columns("Povrat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("Povrat").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("Povrat").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("Otpis").Width = 120
        dgvPregledZalihaFin.Columns("Otpis").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("Otpis").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("Otpis").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("MSU").Width = 120
        dgvPregledZalihaFin.Columns("MSU").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("MSU").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("MSU").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("MSI").Width = 120
        dgvPregledZalihaFin.Columns("MSI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("MSI").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("MSI").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("Racuni").Width = 120
        dgvPregledZalihaFin.Columns("Racuni").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("Racuni").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("Racuni").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("Uskladjenje").Width = 120
        dgvPregledZalihaFin.Columns("Uskladjenje").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("Uskladjenje").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("Uskladjenje").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("Zapisnik").Width = 120
        dgvPregledZalihaFin.Columns("Zapisnik").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("Zapisnik").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("Zapisnik").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("Stanje").Width = 120
        dgvPregledZalihaFin.Columns("Stanje").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("Stanje").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("Stanje").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("SasUlaz").Width = 120
        dgvPregledZalihaFin.Columns("SasUlaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("SasUlaz").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("SasUlaz").DefaultCellStyle.NullValue = "0.00"

        dgvPregledZalihaFin.Columns("SasIzlaz").Width = 120
        dgvPregledZalihaFin.Columns("SasIzlaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPregledZalihaFin.Columns("SasIzlaz").DefaultCellStyle.Format = "N2"
        dgvPregledZalihaFin.Columns("SasIzlaz").DefaultCellStyle.NullValue = "0.00"

    End Sub
    ''' <summary>
    ''' Returns the summed Iznos of all rows that StanjeiNCnaDanNew returns for one MT up to Datum.
    ''' IDArtikla and odjel are passed as 0. Any exception, including a failed procedure call, makes
    ''' the function return 0, so the grid shows 0 rather than an error for that column.
    ''' </summary>
    Private Function StanjeNaDan(ByVal Datum As DateTime, ByVal MT As Long) As Decimal
        Try
            Dim VrstaSkladista As String = ""
            ' The warehouse type is read again from the radio buttons rather than passed in, so it
            ' matches the branch PrikazOdDatuma took while the form's selection is unchanged.
            If rbTrgovina.Checked Then
                VrstaSkladista = "T"
            Else
                VrstaSkladista = "U"
            End If
            ' sqlPar(6) declares seven slots, indexes 0 to 6, one per procedure parameter filled
            ' below.
            Dim sqlPar(6) As SqlClient.SqlParameter
            Dim sqlCmd As New SqlClient.SqlCommand
            sqlPar(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
            sqlPar(0).Value = MT
            sqlPar(1) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            sqlPar(1).Value = Datum
            sqlPar(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
            sqlPar(2).Value = VrstaSkladista
            sqlPar(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
            sqlPar(3).Value = 0
            sqlPar(4) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
            sqlPar(4).Value = 0
            sqlPar(5) = New SqlClient.SqlParameter("@tip", SqlDbType.Int)
            sqlPar(5).Value = mStanjeArtikala 'tip =0..imam artikala sa zalihom,tip=1..nemam artikala sa zalihom
            sqlPar(6) = New SqlClient.SqlParameter("@tip_nc", SqlDbType.Int)
            sqlPar(6).Value = mVrstaNC ' sa rabatom 1, bez rabata 0
            Dim dtZaliha As DataTable = Nothing
            ' A procedure that returns no rows leaves Stanje_ at 0. Otherwise every row's Iznos is
            ' added; for example, rows of 150.00 and -20.00 give 130.00.
            dtZaliha = SelectFromSP("StanjeiNCnaDanNew", sqlPar, Nothing)
            Dim Stanje_ As Decimal = 0.0
            If dtZaliha.Rows.Count > 0 Then
                For i As Integer = 0 To dtZaliha.Rows.Count - 1
                    Stanje_ += dtZaliha.Rows(i).Item("Iznos")
                Next
            End If
            StanjeNaDan = Stanje_
        Catch ex As Exception
            StanjeNaDan = Decimal.Zero
        End Try
    End Function
    ''' <summary>
    ''' Prints the table currently bound to the grid, so it reflects the last PrikazOdDatuma run
    ''' rather than re-querying the database.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' The first Try only shows the busy indicator. If that fails, it tries to hide it again
        ' and continues with the report.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
            poruka_radim(True, "", "")
        End Try

        Try
            Dim rpt As New rptPregledZalihaPoDokumentima
            ' The report is bound to DTSum itself through the grid's DataSource. Its columns must
            ' therefore match the names the report expects.
            rpt.SetDataSource(Me.dgvPregledZalihaFin.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            ' Every caption parameter goes through ml_string so the report follows the
            ' application's language table, with the second argument as the default text.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            rpt.SetParameterValue("mVrstaRobe", ml_string(6736, "Vrsta robe:"))
            rpt.SetParameterValue("mMTcol", ml_string(58, "MT"))
            rpt.SetParameterValue("mNazivMT", ml_string(692, "Naziv mjesta troška"))
            rpt.SetParameterValue("mDonos", ml_string(1146, "Donos"))
            rpt.SetParameterValue("mInventura", ml_string(925, "Inventura"))
            rpt.SetParameterValue("mPrimke", ml_string(574, "Primke"))
            rpt.SetParameterValue("mOtpis", ml_string(2320, "Otpisi"))
            rpt.SetParameterValue("mPovratiOtpremnica", ml_string(6737, "Povrati + otpremnica"))
            rpt.SetParameterValue("mMSulaz", ml_string(6738, "MS ulaz"))
            rpt.SetParameterValue("mMSizlaz", ml_string(3138, "MS. izlaz"))
            rpt.SetParameterValue("mRN", ml_string(6739, "Računi"))
            rpt.SetParameterValue("mUskladenje", ml_string(2988, "Usklađenje"))
            rpt.SetParameterValue("mZapisnik", ml_string(3941, "Zapisnik"))
            rpt.SetParameterValue("mStanje", ml_string(2048, "Stanje"))
            rpt.SetParameterValue("mSveukupnoDonos", ml_string(6740, "Sveukupno donos:"))

            rpt.SetParameterValue("NaslovDokumenta", ml_string(6741, "FINANCIJSKO STANJE ZALIHA PO DOKUMENTIMA"))
            ' These company header values come from module-level variables set elsewhere, not from
            ' this form.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' Adds the application version, machine name, Windows user and print time as a footer
            ' line.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("MT", Me.cboMT.Text)
            rpt.SetParameterValue("DatumOd", Format(dtpDatumOd.Value, "dd.MM.yyyy 00:00:00"))
            ' chkPocetakDana changes only the printed end time, 00:00:00 or 23:59:59. The figures
            ' themselves were computed with the picker value as PrikazOdDatuma used it.
            rpt.SetParameterValue("Datum", IIf(Me.chkPocetakDana.Checked = True, Format(dtpDatum.Value, "dd.MM.yyyy 00:00:00"), Format(dtpDatum.Value, "dd.MM.yyyy 23:59:59")))
            rpt.SetParameterValue("Vrsta", IIf(Me.rbUgostiteljstvo.Checked, ml_string(5266, "UGOSTITELJSKA ROBA"), ml_string(5267, "TRGOVAČKA ROBA")))
            ' frmCR is a shared viewer form; it is maximised and shown non-modally with the new
            ' report source.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Multiplies MPRNorm.NC by the factor in nudPostoAzuriraj for every MPRGlava document of the
    ''' selected MT in the date range. It then rebuilds MPRStavke.NC from the scaled norms, inside a
    ''' single transaction. Answering No to the prompt exits before any parameter, transaction or
    ''' statement is created.
    ''' </summary>
    Private Sub btnAzuriraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzuriraj.Click
        Dim sqlstr As String = ""
        Dim sqlComCT As New SqlClient.SqlCommand("", myConnection)
        ' CommandTimeout 0 lets both UPDATE statements run without a time limit.
        sqlComCT.CommandTimeout = 0
        Dim trans As SqlClient.SqlTransaction = Nothing
        Try
            If XtraMessageBox.Show(ml_string(5268, "AŽURIRAT ĆE SE NC U RAČUNIMA ZA ODABRANI PERIOD !!!") & vbCrLf & vbCrLf & ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5269, "PREGLED ZALIHA PO DOKUMENTIMA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' The four parameters are added once and shared by both statements, since the same
            ' command object is reused with a new CommandText.
            sqlComCT.Parameters.AddWithValue("@Posto", Me.nudPostoAzuriraj.Value)
            sqlComCT.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            sqlComCT.Parameters.AddWithValue("@DatumOd", CDate(Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")))
            sqlComCT.Parameters.AddWithValue("@DatumDo", CDate(Format(Me.dtpDatum.Value, "yyyy-MM-dd 23:59:59")))
            ' Datum BETWEEN is inclusive at both ends, so the range covers the start day from
            ' 00:00:00 through the end day at 23:59:59.
            sqlstr = "update MPRNorm set NC=NC * @Posto where ID in ( select ID from MPRGlava where MT=@MT and Datum between @DatumOd and @DatumDo)"
            sqlComCT.CommandText = sqlstr
            ' MPRNorm must be scaled first, because the next statement rebuilds MPRStavke.NC from
            ' MPRNorm.NC. The two statements run in one transaction. If the
            ' second one fails, the first is rolled back. Every run multiplies NC again, so two
            ' runs with 1.2 scale NC by 1.44.
            trans = myConnection.BeginTransaction()
            ' BeginTransaction needs myConnection to be open already. Every command executed on
            ' that connection must carry the transaction, so it is attached before the first
            ' ExecuteNonQuery.
            sqlComCT.Transaction = trans
            sqlComCT.ExecuteNonQuery()
            ' For each (ID, BrStavke) group, NormNC sums Normativ*NC; when the group's highest
            ' article Vrsta is 4, it also multiplies by kolicina. Groups whose highest Vrsta is 9,
            ' 96 or 93 match no CASE branch and get NULL, which isnull turns into 0 NC. Items of
            ' Vrsta 4 divide by their own kolicina. For example, norms 0.2×5 and 0.1×10 give NC 2;
            ' after @Posto 1.1 they give 2.2.
            sqlstr = " UPDATE dbo.MPRStavke SET NC = CASE WHEN mprstavke.Vrsta <> 4 then isnull(x.NormNC,0) else isnull(x.NormNC/mprstavke.kolicina,0) end from MPRStavke inner join (Select MPRNorm.ID,MPRNorm.BrStavke, CASE WHEN (MAX(artikli.vrsta)<>4 and MAX(artikli.vrsta)<>9 and MAX(artikli.vrsta)<>96 and MAX(artikli.vrsta)<>93) THEN Sum(ISNULL(Normativ,0)*ISNULL(NC,0)) WHEN MAX(artikli.vrsta)=4 then Sum(ISNULL(Normativ,0)*ISNULL(NC,0)*ISNULL(kolicina,0)) END as NormNC from MPRNorm LEFT JOIN Artikli ON MPRNorm.IDArtikla = Artikli.ID where MPRNorm.ID in (Select MPRGlava.ID from MPRGlava where MT= @MT and Datum between @DatumOd and @DatumDo" & " Group By MPRGlava.ID)" & " group by MPRNorm.ID,MPRNorm.BrStavke)x" & " on MPRStavke.ID = x.Id and MPRStavke.BrStavke = x.BrStavke"
            sqlComCT.CommandText = sqlstr
            sqlComCT.ExecuteNonQuery()
            ' The success message comes only after Commit, so it never appears while changes are
            ' still uncommitted.
            trans.Commit()
            XtraMessageBox.Show(ml_string(5270, "AŽURIRANJE USPJEŠNO ZAVRŠENO"), ml_string(5269, "PREGLED ZALIHA PO DOKUMENTIMA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' After Commit or Rollback, SqlTransaction.Connection returns Nothing. This check
            ' therefore skips the rollback when the transaction never began or has already
            ' completed, for example when showing the success message fails after Commit.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            XtraMessageBox.Show(ml_string(5271, "GREŠKA PRI AŽURIRANJU NC") & vbCrLf & vbCrLf & ex.Message, ml_string(5269, "PREGLED ZALIHA PO DOKUMENTIMA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
