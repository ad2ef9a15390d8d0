' Shows takings per cost centre, register, Z and calendar day for a chosen period, with one amount
' column per payment type ID from 0 to 30, and prints the result through a Crystal report. Load
' fills the cost centre combo, and its SelectedValueChanged handler refills the register combo for
' the current cost centre. Prikazi picks one of three pivot queries from both combo values and the
' date pickers, binds the result to dgv and lets SrediGrid rename the P columns. Ispis needs a
' prior display, since it prints dgv.DataSource as it stands and adds a summary queried from the
' current controls.
Imports DevExpress.XtraEditors

''' <summary>
''' The handlers below declare only locals, so everything they share passes through controls: the
''' combos' SelectedValue and Text, the pickers' Value, and dgv.DataSource, which Prikazi writes and
''' Ispis reads back as the report's main data. Nothing is reset between displays; each Prikazi
''' replaces the grid's table and each Ispis builds a new report object.
''' </summary>
Public Class frmPregledObracunaBlagajniPoVrstamaPlacanja

    ''' <summary>
    ''' InitializeComponent must run first so that the colour set on the next line overrides the
    ''' designer's LightSlateGray instead of being overwritten by it.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' postavi_boje receives the form itself, and its return value becomes BackColor; no other
        ' line in this class assigns BackColor, so the value stays for the life of the form.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting. Assigning it replaces the XtraEditors
        ' localizer for the whole application, not only for this form, and it does so again each
        ' time this form is created.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

    ''' <summary>
    ''' Unlike both button handlers, Load catches nothing, so an exception from the MT query leaves
    ''' this method before any control is set. The order matters: the combo must be bound and its
    ''' ValueMember set before the explicit call further down, otherwise that call would hit the
    ''' Catch in the register handler with a row object instead of a cost centre number. The pickers
    ''' are set last, and no handler here reacts to their changes, so setting them starts no query.
    ''' </summary>
    Private Sub frmPregledObracunaBlagajniPoVrstamaPlacanja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The constant row for all cost centres is produced once for every row of MT, inactive
        ' ones included. UNION, not UNION ALL, collapses those copies into one, and it would also
        ' merge identical real rows. If MT is empty, the list has no all entry at all. ORDER BY MT
        ' applies to the whole union, so 0 comes ahead of positive cost centre numbers and is the
        ' default selection.
        Dim tbl As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION " &
                                            "SELECT 0 as MT, ' SVA MJESTA TROŠKA' as NazivMT from MT " &
                                            "order by MT", Nothing, True)
        ' DataSource is set before DisplayMember and ValueMember. Until ValueMember is set,
        ' SelectedValue is the bound row itself; the handler for SelectedValueChanged copes with
        ' that through its Catch.
        cboMT.DataSource = tbl
        ' From here the list shows NazivMT text, including ' SVA MJESTA TROŠKA' for row 0 with its
        ' leading space; the order of the list still follows ORDER BY MT from the query, not the
        ' displayed names.
        cboMT.DisplayMember = "NazivMT"
        ' After this assignment SelectedValue is the MT number of the current row. Prikazi
        ' compares it with 0 and puts it into SQL text through CInt, and Ispis does the same for
        ' its summary, so both rely on MT being numeric in the bound table.
        cboMT.ValueMember = "MT"
        ' Setting ValueMember may already raise SelectedValueChanged, so the register list can be
        ' built twice during Load; this direct call makes sure it is built at least once with the
        ' numeric value. The handler ignores the sender and the EventArgs.Empty passed here.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)
        ' The default range starts on the first day of the current month at midnight.
        dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        ' Last day of the current month. Date.DaysInMonth gives 30 for a 30-day month and 28 or 29
        ' for February, depending on the leap year. The queries extend this date to 23:59:59, so
        ' the whole last day is included.
        dtpDatumDo.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))

    End Sub

    ''' <summary>
    ''' Left empty; the register list is refilled in SelectedValueChanged.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Refills the register list each time the cost centre changes, so the register choice always
    ''' belongs to the chosen cost centre. For 0 it holds the registers stored with MT 0. Load sets
    ''' DataSource before ValueMember, so this handler can run while SelectedValue is still a row
    ''' object rather than a number. CInt then throws, and the empty Catch leaves cboKasa as it was
    ''' until the event fires again with a numeric value.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

        ' If cboMT has no rows at all, SelectedValue is Nothing and CInt turns it into 0, so the
        ' register query then runs for MT 0 instead of throwing. The member names assigned below
        ' are the same on every run, so after the first success they are already in place whenever
        ' DataSource is replaced, and a failing SelectResult leaves the old list, its members and
        ' Enabled untouched.
        Try
            ' The constant row for all registers comes once per row of Config, because UNION ALL
            ' keeps duplicates. The list shows it exactly once only while Config holds one row,
            ' and not at all if Config is empty. BrBrivovik 0 sorts ahead of positive register
            ' numbers, so index 0, which is the selection after binding, is the all-registers
            ' entry. Registers are not filtered by any active flag, unlike the cost centres. CInt
            ' makes the text put into the SQL a whole number.
            cboKasa.DataSource = SelectResult("Select 0 as BrBrivovik, ' SVE BRIVOVIK' as NazivBrivovik from Config " &
                                            "union all select BrBrivovik, NazivBrivovik from Brivovik where MT=" & CInt(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
            ' cboKasa.Text, which Ispis passes to the report as the Kasa parameter, comes from
            ' this column, so the printed register name is either a NazivBrivovik value or ' SVE
            ' BRIVOVIK'.
            cboKasa.DisplayMember = "NazivBrivovik"
            ' SelectedValue becomes BrBrivovik. Prikazi treats any value of 0 as all registers,
            ' whichever row supplied it, and uses a non-zero value both in its branch test and in
            ' the y.Kasa filter.
            cboKasa.ValueMember = "BrBrivovik"
            ' The register list is enabled only after a successful load. When the query throws,
            ' Enabled keeps its previous value.
            cboKasa.Enabled = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The three branches share one statement shape and differ only in what is appended to its last
    ''' WHERE. The date test is on y.Datum, which FLOOR has already cut to midnight, so a day is
    ''' kept exactly when it lies between the two picked days: picking day 1 and day 30 keeps rows
    ''' for days 1 through 30, and the 23:59:59 suffix changes nothing for this query. If cboKasa
    ''' holds no list, its SelectedValue is Nothing, which the late-bound comparison treats as 0, so
    ''' a non-zero cost centre then takes the all-registers branch.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        ' The busy indicator is switched on here and switched off both after a successful load and
        ' in the Catch. Every path through the query ends with the same state it started from.
        poruka_radim(False, "", "")
        ' DoEvents processes the pending window messages, so the screen repaints before the query
        ' blocks the UI thread for its full run.
        Application.DoEvents()

        ' One Try covers the query, the binding and SrediGrid. When SelectResult throws, the
        ' assignment to dgv.DataSource is never reached, so the grid keeps the table of the
        ' previous display while the error message appears. A start date after the end date is not
        ' an error: BETWEEN then matches no row and an empty table is bound.
        Try
            ' Declared inside the Try, so each click starts from Nothing and a result from an
            ' earlier click can never reach the binding through this variable.
            Dim tbl As DataTable = Nothing

            ' Choice of branch. Cost centre 0 with register 0 shows everything. A non-zero cost
            ' centre with register 0 shows every register of that cost centre. Both non-zero shows
            ' one register. Cost centre 0 with a non-zero register matches no branch, so tbl stays
            ' Nothing and binding it empties the grid. That case can only come up when Brivovik holds
            ' registers stored under MT 0, because the register list is loaded for the chosen cost
            ' centre. Comparing SelectedValue, an Object, with 0 through = relies on late binding
            ' and compiles only with Option Strict Off.
            If cboMT.SelectedValue = 0 And cboKasa.SelectedValue = 0 Then

                ' Builds one grid row per cost centre, register, Z and calendar day, with the
                ' amount of each payment type in its own column P0 to P30. Each of the 31 inner
                ' branches sums MPRPlacanja.Iznos for a single IDPlacanja into its own column and
                ' puts 0 in the other thirty. The SUM over x then folds the branches back into one
                ' row per key. Worked example: a Z with 100.00 paid as type 0 and 40.00 as type 3
                ' on the same day gives two x rows, (P0 100, P3 0) and (P0 0, P3 40). The GROUP BY
                ' over x turns them into a single y row with P0 100 and P3 40. Payment lines whose
                ' IDPlacanja lies outside 0 to 30 match no branch and appear in no column.
                tbl = SelectResult("Select MT.NazivMT, Brivovik.NazivBrivovik, y.MT,y.Kasa,y.Z,y.Datum,y.P0,y.P1,y.P2,y.P3,y.P4,y.P5,y.P6,y.P7,y.P8,y.P9,y.P10, " &
                                                     "y.P11,y.P12,y.P13,y.P14,y.P15,y.P16,y.P17,y.P18,y.P19,y.P20,y.P21,y.P22,y.P23,y.P24,y.P25,y.P26,y.P27,y.P28,y.P29,y.P30  from " &
                                                     "(Select x.MT,x.Kasa,x.Z,x.Datum,SUM(x.P0) as P0,SUM(x.P1) as P1,SUM(x.P2) as P2,SUM(x.P3) as P3,SUM(x.P4) as P4, " &
                                                     "SUM(x.P5) as P5,SUM(x.P6) as P6,SUM(x.P7) as P7,SUM(x.P8) as P8,SUM(x.P9) as P9,SUM(x.P10) as P10,  " &
                                                     "SUM(x.P11) as P11,SUM(x.P12) as P12,SUM(x.P13) as P13,SUM(x.P14) as P14,SUM(x.P15) as P15,SUM(x.P16) as P16, " &
                                                     "SUM(x.P17) as P17,SUM(x.P18) as P18,SUM(x.P19) as P19,SUM(x.P20) as P20,SUM(x.P21) as P21,SUM(x.P22) as P22,  " &
                                                     "SUM(x.P23) as P23,SUM(x.P24) as P24,SUM(x.P25) as P25,SUM(x.P26) as P26,SUM(x.P27) as P27,SUM(x.P28) as P28,  " &
                                                     "SUM(x.P29) as P29,SUM(x.P30) as P30 from " &
                                                     "(Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "SUM(MPRPlacanja.Iznos) as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 0 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, SUM(MPRPlacanja.Iznos) as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 1 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,SUM(MPRPlacanja.Iznos) as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 2 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,SUM(MPRPlacanja.Iznos) as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 3 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,SUM(MPRPlacanja.Iznos) as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 4 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,SUM(MPRPlacanja.Iznos) as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 5 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "SUM(MPRPlacanja.Iznos) as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 6 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,SUM(MPRPlacanja.Iznos) as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 7 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,SUM(MPRPlacanja.Iznos) as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 8 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,SUM(MPRPlacanja.Iznos) as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 9 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,SUM(MPRPlacanja.Iznos) as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 10 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,SUM(MPRPlacanja.Iznos) as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 11 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,SUM(MPRPlacanja.Iznos) as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 12 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,SUM(MPRPlacanja.Iznos) as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 13 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,SUM(MPRPlacanja.Iznos) as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 14 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,SUM(MPRPlacanja.Iznos) as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 15 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,SUM(MPRPlacanja.Iznos) as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 16 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,SUM(MPRPlacanja.Iznos) as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 17 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "SUM(MPRPlacanja.Iznos) as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 18 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,SUM(MPRPlacanja.Iznos) as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 19 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,SUM(MPRPlacanja.Iznos) as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 20 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,SUM(MPRPlacanja.Iznos) as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 21 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,SUM(MPRPlacanja.Iznos) as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 22 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,SUM(MPRPlacanja.Iznos) as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 23 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,SUM(MPRPlacanja.Iznos) as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 24 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,SUM(MPRPlacanja.Iznos) as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 25 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,SUM(MPRPlacanja.Iznos) as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 26 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,SUM(MPRPlacanja.Iznos) as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 27 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,SUM(MPRPlacanja.Iznos) as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 28 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "SUM(MPRPlacanja.Iznos) as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 29 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,SUM(MPRPlacanja.Iznos) as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 30 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME))x " &
                                                     "group by x.MT,x.Kasa,x.Z,x.Datum)y " &
                                                     "left join MT on MT.MT = y.mt " &
                                                     "left join Brivovik on (Brivovik.MT=y.MT and Brivovik.BrBrivovik = y.Kasa) " &
                                                     "where y.datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                                                     "order by y.MT,y.Kasa,y.Datum,y.Z", Nothing, True)

            ElseIf cboMT.SelectedValue <> 0 And cboKasa.SelectedValue = 0 Then

                ' Same statement as the all-cost-centres branch, plus y.MT equal to the chosen
                ' cost centre, which keeps every register of that cost centre. Any change to the
                ' pivot has to be repeated here and in the other two copies. The filter still
                ' applies to y, so the inner branches read and group payment lines of all cost
                ' centres before the choice narrows the result.
                tbl = SelectResult("Select MT.NazivMT, Brivovik.NazivBrivovik, y.MT,y.Kasa,y.Z,y.Datum,y.P0,y.P1,y.P2,y.P3,y.P4,y.P5,y.P6,y.P7,y.P8,y.P9,y.P10, " &
                                                     "y.P11,y.P12,y.P13,y.P14,y.P15,y.P16,y.P17,y.P18,y.P19,y.P20,y.P21,y.P22,y.P23,y.P24,y.P25,y.P26,y.P27,y.P28,y.P29,y.P30  from " &
                                                     "(Select x.MT,x.Kasa,x.Z,x.Datum,SUM(x.P0) as P0,SUM(x.P1) as P1,SUM(x.P2) as P2,SUM(x.P3) as P3,SUM(x.P4) as P4, " &
                                                     "SUM(x.P5) as P5,SUM(x.P6) as P6,SUM(x.P7) as P7,SUM(x.P8) as P8,SUM(x.P9) as P9,SUM(x.P10) as P10,  " &
                                                     "SUM(x.P11) as P11,SUM(x.P12) as P12,SUM(x.P13) as P13,SUM(x.P14) as P14,SUM(x.P15) as P15,SUM(x.P16) as P16, " &
                                                     "SUM(x.P17) as P17,SUM(x.P18) as P18,SUM(x.P19) as P19,SUM(x.P20) as P20,SUM(x.P21) as P21,SUM(x.P22) as P22,  " &
                                                     "SUM(x.P23) as P23,SUM(x.P24) as P24,SUM(x.P25) as P25,SUM(x.P26) as P26,SUM(x.P27) as P27,SUM(x.P28) as P28,  " &
                                                     "SUM(x.P29) as P29,SUM(x.P30) as P30 from " &
                                                     "(Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "SUM(MPRPlacanja.Iznos) as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 0 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, SUM(MPRPlacanja.Iznos) as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 1 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,SUM(MPRPlacanja.Iznos) as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 2 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,SUM(MPRPlacanja.Iznos) as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 3 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,SUM(MPRPlacanja.Iznos) as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 4 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,SUM(MPRPlacanja.Iznos) as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 5 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "SUM(MPRPlacanja.Iznos) as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 6 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,SUM(MPRPlacanja.Iznos) as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 7 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,SUM(MPRPlacanja.Iznos) as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 8 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,SUM(MPRPlacanja.Iznos) as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 9 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,SUM(MPRPlacanja.Iznos) as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 10 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,SUM(MPRPlacanja.Iznos) as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 11 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,SUM(MPRPlacanja.Iznos) as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 12 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,SUM(MPRPlacanja.Iznos) as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 13 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,SUM(MPRPlacanja.Iznos) as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 14 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,SUM(MPRPlacanja.Iznos) as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 15 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,SUM(MPRPlacanja.Iznos) as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 16 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,SUM(MPRPlacanja.Iznos) as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 17 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "SUM(MPRPlacanja.Iznos) as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 18 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,SUM(MPRPlacanja.Iznos) as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 19 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,SUM(MPRPlacanja.Iznos) as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 20 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,SUM(MPRPlacanja.Iznos) as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 21 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,SUM(MPRPlacanja.Iznos) as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 22 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,SUM(MPRPlacanja.Iznos) as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 23 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,SUM(MPRPlacanja.Iznos) as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 24 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,SUM(MPRPlacanja.Iznos) as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 25 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,SUM(MPRPlacanja.Iznos) as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 26 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,SUM(MPRPlacanja.Iznos) as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 27 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,SUM(MPRPlacanja.Iznos) as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 28 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "SUM(MPRPlacanja.Iznos) as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 29 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,SUM(MPRPlacanja.Iznos) as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 30 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME))x " &
                                                     "group by x.MT,x.Kasa,x.Z,x.Datum)y " &
                                                     "left join MT on MT.MT = y.mt " &
                                                     "left join Brivovik on (Brivovik.MT=y.MT and Brivovik.BrBrivovik = y.Kasa) " &
                                                     "where y.datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                                                     "and y.MT=" & CInt(cboMT.SelectedValue) & " " &
                                                     "order by y.MT,y.Kasa,y.Datum,y.Z", Nothing, True)

            ElseIf cboMT.SelectedValue <> 0 And cboKasa.SelectedValue <> 0 Then

                ' Third copy, narrowed to one register. Both y.MT and y.Kasa must match, because a
                ' register is identified by the pair and the same register number can exist under
                ' another cost centre. As in the other copies, the cost centre and register
                ' filters act only after the full aggregation.
                tbl = SelectResult("Select MT.NazivMT, Brivovik.NazivBrivovik, y.MT,y.Kasa,y.Z,y.Datum,y.P0,y.P1,y.P2,y.P3,y.P4,y.P5,y.P6,y.P7,y.P8,y.P9,y.P10, " &
                                                     "y.P11,y.P12,y.P13,y.P14,y.P15,y.P16,y.P17,y.P18,y.P19,y.P20,y.P21,y.P22,y.P23,y.P24,y.P25,y.P26,y.P27,y.P28,y.P29,y.P30  from " &
                                                     "(Select x.MT,x.Kasa,x.Z,x.Datum,SUM(x.P0) as P0,SUM(x.P1) as P1,SUM(x.P2) as P2,SUM(x.P3) as P3,SUM(x.P4) as P4, " &
                                                     "SUM(x.P5) as P5,SUM(x.P6) as P6,SUM(x.P7) as P7,SUM(x.P8) as P8,SUM(x.P9) as P9,SUM(x.P10) as P10,  " &
                                                     "SUM(x.P11) as P11,SUM(x.P12) as P12,SUM(x.P13) as P13,SUM(x.P14) as P14,SUM(x.P15) as P15,SUM(x.P16) as P16, " &
                                                     "SUM(x.P17) as P17,SUM(x.P18) as P18,SUM(x.P19) as P19,SUM(x.P20) as P20,SUM(x.P21) as P21,SUM(x.P22) as P22,  " &
                                                     "SUM(x.P23) as P23,SUM(x.P24) as P24,SUM(x.P25) as P25,SUM(x.P26) as P26,SUM(x.P27) as P27,SUM(x.P28) as P28,  " &
                                                     "SUM(x.P29) as P29,SUM(x.P30) as P30 from " &
                                                     "(Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "SUM(MPRPlacanja.Iznos) as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 0 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, SUM(MPRPlacanja.Iznos) as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 1 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,SUM(MPRPlacanja.Iznos) as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 2 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,SUM(MPRPlacanja.Iznos) as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 3 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,SUM(MPRPlacanja.Iznos) as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 4 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,SUM(MPRPlacanja.Iznos) as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 5 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "SUM(MPRPlacanja.Iznos) as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 6 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,SUM(MPRPlacanja.Iznos) as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 7 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,SUM(MPRPlacanja.Iznos) as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 8 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,SUM(MPRPlacanja.Iznos) as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 9 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,SUM(MPRPlacanja.Iznos) as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 10 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,SUM(MPRPlacanja.Iznos) as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 11 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,SUM(MPRPlacanja.Iznos) as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 12 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,SUM(MPRPlacanja.Iznos) as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 13 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,SUM(MPRPlacanja.Iznos) as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 14 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,SUM(MPRPlacanja.Iznos) as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 15 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,SUM(MPRPlacanja.Iznos) as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 16 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,SUM(MPRPlacanja.Iznos) as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 17 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "SUM(MPRPlacanja.Iznos) as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 18 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,SUM(MPRPlacanja.Iznos) as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 19 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,SUM(MPRPlacanja.Iznos) as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 20 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,SUM(MPRPlacanja.Iznos) as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 21 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,SUM(MPRPlacanja.Iznos) as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 22 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,SUM(MPRPlacanja.Iznos) as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 23 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,SUM(MPRPlacanja.Iznos) as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 24 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,SUM(MPRPlacanja.Iznos) as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 25 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,SUM(MPRPlacanja.Iznos) as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 26 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,SUM(MPRPlacanja.Iznos) as P27,0 as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 27 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,SUM(MPRPlacanja.Iznos) as P28, " &
                                                     "0 as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 28 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "SUM(MPRPlacanja.Iznos) as P29,0 as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 29 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) " &
                                                     "union all " &
                                                     "Select MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME) as Datum, " &
                                                     "0 as P0, 0 as P1,0 as P2,0 as P3,0 as P4,0 as P5, " &
                                                     "0 as P6,0 as P7,0 as P8,0 as P9,0 as P10,0 as P11,0 as P12,0 as P13,0 as P14,0 as P15,0 as P16,0 as P17, " &
                                                     "0 as P18,0 as P19,0 as P20,0 as P21,0 as P22,0 as P23,0 as P24,0 as P25,0 as P26,0 as P27,0 as P28, " &
                                                     "0 as P29,SUM(MPRPlacanja.Iznos) as P30 " &
                                                     "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                                                     "where MPRPlacanja.IDPlacanja = 30 " &
                                                     "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z, CAST(FLOOR(CAST(MPRGlava.Datum AS FLOAT)) AS DATETIME))x " &
                                                     "group by x.MT,x.Kasa,x.Z,x.Datum)y " &
                                                     "left join MT on MT.MT = y.mt " &
                                                     "left join Brivovik on (Brivovik.MT=y.MT and Brivovik.BrBrivovik = y.Kasa) " &
                                                     "where y.datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                                                     "and y.MT=" & CInt(cboMT.SelectedValue) & " " &
                                                     "and y.Kasa=" & CInt(cboKasa.SelectedValue) & " " &
                                                     "order by y.MT,y.Kasa,y.Datum,y.Z", Nothing, True)

            End If

            ' Binding replaces the previous result. The columns are the designer's text columns
            ' bound through DataPropertyName, so each column name in the SELECT must match one of
            ' them exactly.
            dgv.DataSource = tbl

            ' Runs after every display, so headers follow the names in VrstePlacanja at that
            ' moment rather than the text set in the designer.
            SrediGrid()

            ' Reached only after binding and SrediGrid have both returned, so the indicator stays
            ' up while the header query against VrstePlacanja runs as well.
            poruka_radim(True, "", "")
            ' Lets the new grid and the removed indicator paint before the handler returns.
            ' DoEvents also dispatches any input queued during the query, such as another click on
            ' Prikazi, which would then start its own run inside this one.
            Application.DoEvents()

        Catch ex As Exception
            ' Switches the busy indicator off before the message box, so it is not left showing
            ' behind the error dialog.
            poruka_radim(True, "", "")
            ' Processes the paint messages caused by the previous call, so the screen reflects it
            ' before the message box takes over the message loop with its own modal dialog.
            Application.DoEvents()
            ' The exception itself is dropped, so the message is the same for a failed query, a
            ' lost connection or a conversion error.
            XtraMessageBox.Show(ml_string(5041, "GREŠKA PRI PRIKAZU OBRAČUNA BLAGAJNI S VRSTAMA PLAĆANJA"), ml_string(5042, "OBRAČUN BLAGAJNI S VRSTAMA PLAĆANJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the designer headers of P0 to P30 with the current payment type names from
    ''' VrstePlacanja. Matching is by column name, so only IDs 0 to 30 find a column and other IDs
    ''' are skipped. Columns with no matching type keep the header they already have. NazivMT,
    ''' NazivBrivovik, MT, Kasa, Z and Datum never match, since no payment ID produces those names.
    ''' </summary>
    Private Sub SrediGrid()

        ' If the query or a conversion fails, the empty Catch leaves the headers as they were and
        ' shows no message. The grid data is already bound at that point.
        Try

            Dim Tbl1 As DataTable = Nothing
            ' Sorted by ID, but the order has no effect here because each row is matched by name.
            ' The print code runs the same query and does depend on this order.
            Tbl1 = SelectResult("Select ID, Naziv from VrstePlacanja order by ID", Nothing, True)

            ' Tbl1.Rows.Count - 1 is -1 for an empty VrstePlacanja, so the loop body is skipped
            ' and SrediGrid changes nothing. Each pass costs one full inner scan, whether or not a
            ' column matches.
            For i = 0 To Tbl1.Rows.Count - 1

                ' Matching uses each column's Name, not its DataPropertyName or header text, so
                ' renaming a grid column stops the relabelling for its payment type while the data
                ' still binds through DataPropertyName. The scan does not stop after a match.
                For index = 0 To dgv.Columns.Count - 1
                    ' & turns the ID into its digits, so ID 3 becomes "P3". Each type is compared
                    ' against every column, which is 37 comparisons per type.
                    If "P" & Tbl1.Rows(i).Item("ID") = dgv.Columns(index).Name Then
                        ' A null Naziv cannot be converted to a String and throws. The empty Catch
                        ' then stops relabelling at that row, so later columns keep their previous
                        ' headers.
                        dgv.Columns(index).HeaderText = Tbl1.Rows(i).Item("Naziv")
                    End If
                Next

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Closes this form only. A report viewer opened by Ispis through frmCR.Show is a separate form
    ''' and is not closed here.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds the subreport summary between the two Try blocks, so an exception from that query
    ''' leaves the method without reaching either Catch. Unlike the grid query, the summary compares
    ''' MPRGlava.Datum with its time of day, so the 23:59:59 suffix is what keeps late sales on the
    ''' last picked day. Its inner join to MT drops rows whose MT has no MT record, which the grid's
    ''' left join keeps with an empty name, and no Aktivan test applies. In the Sveukupno branch the
    ''' date test sits in the ON clause, which for an inner join filters like a WHERE.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' The report's main data is the grid's table, so nothing is printed before a display has
        ' filled it. AllowUserToAddRows is False in the designer, so Rows.Count counts only data
        ' rows and is 0 for an empty result.
        If dgv.Rows.Count = 0 Then Exit Sub

        ' Kept in its own Try so that a failure while switching the busy indicator on does not
        ' stop the print.
        Try
            ' Same arguments as the opening call in Prikazi; the matching True call comes at the
            ' end of the second Try or in its Catch.
            poruka_radim(False, "", "")
            ' Gives the indicator a chance to paint, since the summary query that follows holds
            ' the UI thread until it returns.
            Application.DoEvents()
        Catch ex As Exception

        End Try

        ' Stays Nothing only if no branch ran; with the If and Else below, one of the two queries
        ' always runs.
        Dim tbl As DataTable = Nothing

        ' The summary is filtered by cost centre only. When a single register is chosen, the
        ' subreport still lists every register of that cost centre. Dates and cost centre are read
        ' from the controls now, not taken from the last display. The main section and the summary
        ' only describe the same selection if nothing was changed after Prikazi was pressed.
        If cboMT.SelectedValue = 0 Then
            ' Summary for the report's subreport: one row per cost centre and register over the
            ' whole period, with four sums. Gotovina takes payment lines whose VrstePlacanja.Vrsta
            ' is 0 or 3. Kartice takes Vrsta 1 and Repka takes Vrsta 2. Sveukupno takes every
            ' payment line in the range, with no join to VrstePlacanja. The first three therefore
            ' need not add up to Sveukupno. Worked example: 100.00 with Vrsta 0, 50.00 with Vrsta
            ' 1 and 20.00 with Vrsta 4 give Gotovina 100, Kartice 50, Repka 0 and Sveukupno 170.
            ' Lines whose IDPlacanja has no VrstePlacanja row also count only in Sveukupno.
            tbl = SelectResult(" Select x.MT, MT.NazivMT, x.Kasa, SUM(x.Gotovina) as Gotovina, SUM(x.Kartice) as Kartice, SUM(x.Repka) as Repka, SUM(x.Sveukupno) as Sveukupno from " &
                               "(Select MPRGlava.MT,MPRGlava.Kasa,SUM(MPRPlacanja.Iznos) as Gotovina, 0 as Kartice, 0 as Repka, 0 as Sveukupno " &
                               "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                               "inner join VrstePlacanja on VrstePlacanja.ID=MPRPlacanja.IDPlacanja " &
                               "where (VrstePlacanja.Vrsta = 0 Or VrstePlacanja.Vrsta = 3) " &
                               "and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                               "group by MPRGlava.MT,MPRGlava.Kasa " &
                               "UNION ALL " &
                               "Select MPRGlava.MT,MPRGlava.Kasa, 0 as Gotovina, SUM(MPRPlacanja.Iznos) as Kartice, 0 as Repka, 0 as Sveukupno " &
                               "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                               "inner join VrstePlacanja on VrstePlacanja.ID=MPRPlacanja.IDPlacanja " &
                               "where (VrstePlacanja.Vrsta = 1) " &
                               "and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                               "group by MPRGlava.MT,MPRGlava.Kasa " &
                               "UNION ALL " &
                               "Select MPRGlava.MT,MPRGlava.Kasa, 0 as Gotovina, 0 as Kartice, SUM(MPRPlacanja.Iznos) as Repka, 0 as Sveukupno " &
                               "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                               "inner join VrstePlacanja on VrstePlacanja.ID=MPRPlacanja.IDPlacanja " &
                               "where (VrstePlacanja.Vrsta = 2) " &
                               "and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                               "group by MPRGlava.MT,MPRGlava.Kasa " &
                               "UNION ALL " &
                               "Select MPRGlava.MT,MPRGlava.Kasa, 0 as Gotovina, 0 as Kartice, 0 as Repka, SUM(MPRPlacanja.Iznos) as Sveukupno " &
                               "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                               "and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                               "group by MPRGlava.MT,MPRGlava.Kasa)x " &
                               "inner join MT on MT.MT = x.MT " &
                               "group by x.MT, MT.NazivMT, x.Kasa " &
                               "order by x.MT, x.Kasa", Nothing, True)
        Else
            ' Same summary as the all-cost-centres branch, with x.MT limited to the chosen cost
            ' centre. The limit applies to x after its branches have grouped every cost centre, so
            ' the result is the same as filtering first; only the work done differs.
            tbl = SelectResult(" Select x.MT, MT.NazivMT, x.Kasa, SUM(x.Gotovina) as Gotovina, SUM(x.Kartice) as Kartice, SUM(x.Repka) as Repka, SUM(x.Sveukupno) as Sveukupno from " &
                               "(Select MPRGlava.MT,MPRGlava.Kasa,SUM(MPRPlacanja.Iznos) as Gotovina, 0 as Kartice, 0 as Repka, 0 as Sveukupno " &
                               "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                               "inner join VrstePlacanja on VrstePlacanja.ID=MPRPlacanja.IDPlacanja " &
                               "where (VrstePlacanja.Vrsta = 0 Or VrstePlacanja.Vrsta = 3) " &
                               "and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                               "group by MPRGlava.MT,MPRGlava.Kasa " &
                               "UNION ALL " &
                               "Select MPRGlava.MT,MPRGlava.Kasa, 0 as Gotovina, SUM(MPRPlacanja.Iznos) as Kartice, 0 as Repka, 0 as Sveukupno " &
                               "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                               "inner join VrstePlacanja on VrstePlacanja.ID=MPRPlacanja.IDPlacanja " &
                               "where (VrstePlacanja.Vrsta = 1) " &
                               "and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                               "group by MPRGlava.MT,MPRGlava.Kasa " &
                               "UNION ALL " &
                               "Select MPRGlava.MT,MPRGlava.Kasa, 0 as Gotovina, 0 as Kartice, SUM(MPRPlacanja.Iznos) as Repka, 0 as Sveukupno " &
                               "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                               "inner join VrstePlacanja on VrstePlacanja.ID=MPRPlacanja.IDPlacanja " &
                               "where (VrstePlacanja.Vrsta = 2) " &
                               "and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                               "group by MPRGlava.MT,MPRGlava.Kasa " &
                               "UNION ALL " &
                               "Select MPRGlava.MT,MPRGlava.Kasa, 0 as Gotovina, 0 as Kartice, 0 as Repka, SUM(MPRPlacanja.Iznos) as Sveukupno " &
                               "from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " &
                               "and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " &
                               "group by MPRGlava.MT,MPRGlava.Kasa)x " &
                               "inner join MT on MT.MT = x.MT " &
                               "where x.MT=" & CInt(cboMT.SelectedValue) & " " &
                               "group by x.MT, MT.NazivMT, x.Kasa " &
                               "order by x.MT, x.Kasa", Nothing, True)
        End If

        ' By this point tbl holds the summary. Its Sveukupno counts payment lines of any
        ' IDPlacanja, so it can exceed the sum of the grid's P columns: a 10.00 line with
        ' IDPlacanja 31 adds 10.00 to Sveukupno but appears in no P column.
        Try


            ' Declared as ReportClass so either report class can be assigned to it.
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportClass = Nothing

            ' mDrzava 2 selects the _SLO report class. The label parameters in the Else part are
            ' set only for the other report. Every parameter set after End If is set on both, so
            ' both report classes must declare all of those names. An undeclared name makes
            ' SetParameterValue throw, and the Catch below then ends the print without opening the
            ' viewer.
            If mDrzava = Drzave.Slovenija Then
                ' None of the nine caption parameters in the Else part are set on this class; it
                ' receives only the parameters set after End If, including the captions chosen in
                ' the Drzave.Slovenija branch further down.
                rpt = New rptPregledObracunaBlagajnePoVrstamaPlacanja_SLO
            Else
                ' Used for every mDrzava value except Drzave.Slovenija, including mDrzava 1, whose
                ' PIB caption is later set on this same class.
                rpt = New rptPregledObracunaBlagajnePoVrstamaPlacanja

                ' This and the next eight calls pass fixed captions into the report as parameters.
                ' Each value is whatever ml_string returns for the number and text given, so the
                ' printed wording is changed through those arguments.
                rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
                ' Caption printed with the cost centre name, which arrives later as the MT
                ' parameter taken from cboMT.Text.
                rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                ' Caption for the register line, whose value is the Kasa parameter taken from
                ' cboKasa.Text.
                rpt.SetParameterValue("mNaplatnoMjesto", ml_string(6401, "Naplatno mjesto - kasa:"))

                ' Caption for the day column; the Datum values under it are midnight of each day,
                ' because the grid query cuts the time off with the FLOOR cast.
                rpt.SetParameterValue("mDatum", ml_string(445, "Datum"))
                ' Caption for the Z column, whose values pass through both GROUP BY levels of the
                ' grid query unchanged.
                rpt.SetParameterValue("mZ", ml_string(2101, "Z"))

                ' Caption for the total per register. The main data arrives ordered by MT, Kasa,
                ' Datum and Z, so the rows of one register already come together.
                rpt.SetParameterValue("mUkupnoKasa", ml_string(6553, "UKUPNO KASA:"))
                ' Caption for the total per cost centre; MT is the first sort key, so each cost
                ' centre's rows come together as well.
                rpt.SetParameterValue("mUkupnoMT", ml_string(6554, "UKUPNO MT:"))
                ' Caption for the grand total over all rows of the main data.
                rpt.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))

                ' Title of the document.
                rpt.SetParameterValue("NaslovDokumenta", ml_string(6555, "PREGLED OBRAČUNA S BLAGAJNE PO VRSTAMA PLAĆANJA"))
            End If

            ' The subreport name must match the subreport inside both report classes. It gets the
            ' summary table built above, while the main report gets the grid's table on the next
            ' line.
            rpt.Subreports("subrptRazdvojiPlacanja").SetDataSource(tbl)

            ' The main section takes the grid's bound table as it is, so the print shows the rows
            ' and order of the last display. This holds even when the dates or combos were changed
            ' afterwards, while the subreport uses the current control values.
            rpt.SetDataSource(dgv.DataSource)
            ' Attached to the viewer before the remaining parameters are set. The viewer holds a
            ' reference to the same rpt object, so the values set below are in place when
            ' frmCR.Show displays it. Each print creates a new report object, which replaces the
            ' previous one as the viewer's source.
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' The next seven parameters carry the company data held in the m-prefixed variables
            ' and are passed unchanged to either report class; their captions follow, two fixed
            ' and three chosen by mDrzava.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            ' Shown with the mFax caption set a few lines further on.
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            ' Shown with the mOIB caption, whichever of the three captions below is chosen.
            rpt.SetParameterValue("OIB", mOIB)

            ' The captions for telephone and fax are the same for every mDrzava value, unlike the
            ' three registration captions below.
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))

            ' The labels for the three registration fields depend on mDrzava: 1 gives PIB, Žiro
            ' račun and MB; 2 gives DŠ, TTR and MŠ; any other value gives OIB, Žiro račun and MB.
            ' The values passed for those fields are the same whichever labels apply.
            If mDrzava = 1 Then
                ' mDrzava is compared with the literal 1 here but with the Drzave.Slovenija member
                ' in the next test; if both ever named the same value, this branch would win
                ' because it is tested first.
                rpt.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
                ' Same ml_string call as in the default branch, as is the next line, so for
                ' mDrzava 1 only the mOIB caption differs from the default.
                rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
            ElseIf mDrzava = Drzave.Slovenija Then
                ' In this branch all three captions differ from the default, and it is keyed on
                ' the same mDrzava value that chose the _SLO report class above.
                rpt.SetParameterValue("mOIB", ml_string(4343, "DŠ:"))
                rpt.SetParameterValue("mZiro", ml_string(5043, "TTR:"))
                rpt.SetParameterValue("mMB", ml_string(4853, "MŠ:"))
            Else
                ' Default for every mDrzava value other than 1 and Drzave.Slovenija.
                rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
            End If

            ' The pickers are passed with their time of day, while the queries used whole days.
            ' Only the date part reflects what was selected.
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            ' Load sets both pickers through DateSerial, which gives midnight, so right after Load
            ' the time part passed here is zero.
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' The combo text is printed as shown in the list, so the all entries keep their
            ' leading space.
            rpt.SetParameterValue("MT", cboMT.Text)
            ' For the all entry this is ' SVE BRIVOVIK'. If the last register query failed, it is
            ' whatever cboKasa showed before, possibly a register listed for an earlier cost
            ' centre.
            rpt.SetParameterValue("Kasa", cboKasa.Text)

            ' Kept apart from tbl, which already holds the summary handed to the subreport; this
            ' table is used only to label the P parameters.
            Dim tbl1 As DataTable = Nothing
            ' Same list as in SrediGrid, ordered by ID. The ID of each row decides which label
            ' slot its name gets.
            tbl1 = SelectResult("Select ID, Naziv from VrstePlacanja order by ID", Nothing, True)

            ' The report has 20 label slots, P0 to P19, while the grid has 31 columns. The message
            ' only warns; the print still goes ahead and shows the names with IDs 0 to 19. The count
            ' includes any payment types with IDs above 30, which have no grid column either.
            If tbl1.Rows.Count > 20 Then
                ' Three ml_string pieces wrap the row count, so with 23 payment types the middle
                ' of the message shows 23. The box is modal, so the rest of the print waits until
                ' it is closed.
                XtraMessageBox.Show(ml_string(5044, "MAKSIMALAN VIDLJIV BROJ PLAĆANJA JE 20.") & vbNewLine & ml_string(5045, "VAŠ UKUPNI BROJ PLAĆANJA (") & tbl1.Rows.Count & ml_string(5046, ") NE STANE NA ISPIS."), ml_string(5047, "PREGLED OBRAČUNA S BLAGAJNE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' All 20 label slots are first set to an empty string, so slots beyond the number of
            ' payment types print blank. Every slot also gets a value, so the viewer has no unset
            ' P parameter to prompt for.
            For z As Integer = 0 To 19
                ' Parameter names are built as P plus the number, P0 to P19. They share the prefix
                ' with the grid and data columns, but they are a separate set of report
                ' parameters.
                rpt.SetParameterValue("P" & z, "")
            Next

            ' Parameter slots are filled by payment ID, the same as grid columns and data
            ' columns, so labels line up with the P amounts even when IDs have gaps. With IDs
            ' 0, 1 and 3, the third name goes to parameter P3. Only types with IDs 0 to 19 get
            ' a label.
            If tbl1.Rows.Count > 20 Then
                ' Walks every payment type row, including those past the twentieth, and keeps only
                ' IDs 0 to 19. With IDs 0 to 24, the five rows for IDs 20 to 24 set no parameter.
                For z As Integer = 0 To tbl1.Rows.Count - 1
                    ' And evaluates both comparisons, so CInt converts the ID up to three times on
                    ' each row, even when the first test already fails. A null or non-numeric ID
                    ' makes CInt throw, and the Catch below then ends the print without opening
                    ' the viewer. The name is passed as the raw cell value, so a null Naziv is
                    ' handed over as DBNull.Value, not converted to text.
                    If CInt(tbl1.Rows(z).Item("ID")) >= 0 And CInt(tbl1.Rows(z).Item("ID")) <= 19 Then rpt.SetParameterValue("P" & CInt(tbl1.Rows(z).Item("ID")), tbl1.Rows(z).Item("Naziv"))
                Next
            Else
                ' Used when there are 20 types or fewer. With zero rows in VrstePlacanja the loop
                ' does not run and every slot keeps its empty string. Slots are chosen by ID, the
                ' same as the branch above.
                For z As Integer = 0 To tbl1.Rows.Count - 1
                    ' Identical to the line in the other branch, so the labels do not depend on
                    ' which branch runs; the count test decides only whether the warning above was
                    ' shown.
                    If CInt(tbl1.Rows(z).Item("ID")) >= 0 And CInt(tbl1.Rows(z).Item("ID")) <= 19 Then rpt.SetParameterValue("P" & CInt(tbl1.Rows(z).Item("ID")), tbl1.Rows(z).Item("Naziv"))
                Next
            End If

            ' Footer line built from the application version as Major.Minor.Build, the computer
            ' name, the Windows user name and the current time in dd.MM.yyyy HH:mm:ss.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

            ' Set before Show, so the viewer opens maximized instead of resizing after it appears.
            frmCR.WindowState = FormWindowState.Maximized
            ' Shown only after every parameter and data source is set, so the viewer opens on a
            ' complete report.
            frmCR.Show()

            ' Runs as soon as frmCR.Show returns. Show is modeless and does not wait for the
            ' viewer to close, so the indicator is cleared while the report is still open.
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' Only the busy indicator is reset; no message is shown, and the viewer is not opened
            ' when any step above fails.
            poruka_radim(True, "", "")
        End Try

    End Sub

End Class
