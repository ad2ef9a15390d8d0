' Lists receipts for one MT and Kasa. Load fills the lookup combos, restores the default MT from a
' saved setting and fills cboKasa for it. Prikaz turns the filter controls into SQL fragments,
' binds the matching headers to dgvGlave and sums their payments into nudUkupanIznos. rbZakljuceni
' chooses between the Mpr* tables and the Racuni* tables. Both queries use the same column
' aliases, so the grids bind the same way either way. Prikaz reads cboMT and cboKasa, so Load must
' have filled both first.
Partial Public Class frmPregledRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmPregledRacuna_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The order matters. cboMT is bound and its default set before cboKasa is filled, because
    ''' cboKasa's query depends on the selected MT.
    ''' </summary>
    Private Sub frmPregledRacuna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cboMT.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' A missing DefMT setting gives "0", which Val turns into 0. If no active MT has the
        ' stored value, the selection does not land on it.
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Called directly so cboKasa is filled for whatever MT ended up selected, even if
        ' assigning SelectedValue raised no change event.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

        Me.cboFilterOperater.DataSource = modSmartOffice.SelectResult("Select ID,ImeOperatera from Operateri order by ImeOperatera", Nothing, True)
        Me.cboFilterOperater.DisplayMember = "ImeOperatera"
        Me.cboFilterOperater.ValueMember = "ID"

        ' The union adds a row with ID 0 whose name starts with a space, so sorting by Naziv puts
        ' it first. Prikaz reads ID 0 as any customer with a nonzero Kupac.
        Me.cboFilterKupac.DataSource = modSmartOffice.SelectResult("select 0 as ID, ' SVI KUPCI' as Naziv UNION ALL Select ID,Naziv from AdresarEvidencijski order by Naziv", Nothing, True)
        Me.cboFilterKupac.DisplayMember = "Naziv"
        Me.cboFilterKupac.ValueMember = "ID"

        ' With chkVirman unchecked, the R1 filter in Prikaz takes the BrojR1=0 branch.
        Me.chkVirman.Checked = False
        Me.chkVirman.Enabled = False

        ' The empty Catch covers an empty operator list, where index 0 does not exist.
        Try
            Me.cboFilterOperater.SelectedIndex = 0
        Catch ex As Exception
        End Try

        ' A failure while loading payment types is swallowed, which leaves cboFilterVrstePlacanja
        ' unbound. Prikaz then skips that filter because the list has no items.
        Try
            Dim dtVrstePlacanja As DataTable = Nothing
            dtVrstePlacanja = modSmartOffice.SelectResult(" Select VrstePlacanja.ID,VrstePlacanja.Naziv from VrstePlacanja order by VrstePlacanja.ID", Nothing, True)
            Me.cboFilterVrstePlacanja.DataSource = dtVrstePlacanja
            Me.cboFilterVrstePlacanja.DisplayMember = "Naziv"
            Me.cboFilterVrstePlacanja.ValueMember = "ID"
            Try
                Me.cboFilterVrstePlacanja.SelectedIndex = 0
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try

        ' Both dates start as today. Prikaz widens them to 00:00:00 and 23:59:59, so the default
        ' range is the whole current day.
        Me.dtpDatumOd.Value = Date.Now
        Me.dtpDatumDo.Value = Date.Now

        ' An Aplikacija setting of "1", which is also the value when the setting is absent, hides
        ' btnPromjenaKupca. Any other value shows it.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then

            btnPromjenaKupca.Visible = False
        Else
            btnPromjenaKupca.Visible = True
        End If
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Prikaz()
    End Sub

    ''' <summary>
    ''' First the item and payment grids are rebound to queries with ID = -1. These return no rows
    ''' but keep the column layout. Then the headers and the total are loaded with the same filter
    ''' fragments.
    ''' </summary>
    Sub Prikaz()
        Dim sSql As String = ""
        Dim sOperaterSQL As String = ""
        Dim sVrstaPlacanjaSQL As String = ""
        Dim sKupacSQL As String = ""
        Dim dt As DataTable
        Try
            ' poruka_radim is called with False before the queries and with True on both the
            ' success and error paths. DoEvents lets pending UI messages run before the queries
            ' block.
            modSmartOffice.poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try

        If Me.rbZakljuceni.Checked = True Then
            ' The porezi subquery puts a stavka's two tax rows side by side. vrstaporeza 0 becomes
            ' the pdv* columns and vrstaporeza 1 becomes the pp* columns, matched on id and
            ' brstavke. Because pp is joined onto pdv, a stavka with only a vrstaporeza 1 row gets
            ' NULL in every tax column.
            sSql = " select mprstavke.ID as IDStavke,mprstavke.BrStavke,mprstavke.nazivartikla,mprstavke.kolicina, " & _
            " mprstavke.popust, mprstavke.ambalaza, mprstavke.MPC, mprstavke.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
            " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza " & _
            " from mprstavke " & _
            " Left Join " & _
            " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
            " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " & _
            " (select mprporezi.id,mprporezi.brstavke, mprporezi.porezid as pdvid, " & _
            " mprporezi.osnovica as pdvosn,mprporezi.stopa as pdvstopa, " & _
            " mprporezi.iznosporeza as pdviznosporeza " & _
            " from mprporezi where mprporezi.vrstaporeza=0)pdv " & _
            " Left Join " & _
            " (select mprporezi.id,mprporezi.brstavke, mprporezi.porezid as ppid, " & _
            " mprporezi.osnovica as pposn,mprporezi.stopa as ppstopa, mprporezi.iznosporeza as ppiznosporeza " & _
            " from mprporezi where mprporezi.vrstaporeza=1)pp " & _
            " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " & _
            " on mprstavke.id=porezi.id and mprstavke.brstavke=porezi.brstavke " & _
            " where mprstavke.ID = -1 " & _
            "ORDER BY MprStavke.BrStavke "
            dt = modSmartOffice.SelectResult(sSql, Nothing, True)
            Me.dgvStavke.DataSource = dt

            dt = modSmartOffice.SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from MprPlacanja LEFT Join VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where MprPlacanja.ID=-1", Nothing, True)
            Me.dgvPlacanja.DataSource = dt
        Else
            ' This is the same pivot over racunis and RacuniPorezi, with popust and ambalaza in a
            ' different column position.
            sSql = " select racunis.id as IDStavke,racunis.brstavke,racunis.nazivartikla,racunis.kolicina, " & _
            " racunis.MPC,racunis.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
            " racunis.popust, racunis.ambalaza, " & _
            " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza " & _
            " from racunis " & _
            " Left Join " & _
            " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
            " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " & _
            " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as pdvid, " & _
            " RacuniPorezi.osnovica as pdvosn,RacuniPorezi.stopa as pdvstopa, " & _
            " RacuniPorezi.iznosporeza as pdviznosporeza " & _
            " from RacuniPorezi where RacuniPorezi.vrstaporeza=0)pdv " & _
            " Left Join " & _
            " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as ppid, " & _
            " RacuniPorezi.osnovica as pposn,RacuniPorezi.stopa as ppstopa, RacuniPorezi.iznosporeza as ppiznosporeza " & _
            " from RacuniPorezi where RacuniPorezi.vrstaporeza=1)pp " & _
            " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " & _
            " on racunis.id=porezi.id and racunis.brstavke=porezi.brstavke " & _
            " where racunis.ID = -1 " & _
            "ORDER BY racunis.BrStavke "
            dt = modSmartOffice.SelectResult(sSql, Nothing, True)
            Me.dgvStavke.DataSource = dt

            dt = modSmartOffice.SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from RacuniP LEFT Join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID where RacuniP.ID=-1", Nothing, True)
            Me.dgvPlacanja.DataSource = dt
        End If

        ' Each fragment starts with " and " so it can be appended straight after a WHERE
        ' condition. An empty string means no filter. And evaluates both sides.
        If Me.chkFilterOperater.Checked = True And cboFilterOperater.Items.Count > 0 Then
            sOperaterSQL = " and Operater=" & Me.cboFilterOperater.SelectedValue
        Else
            sOperaterSQL = ""
        End If

        If Me.chkFilterVrstePlacanja.Checked = True And cboFilterVrstePlacanja.Items.Count > 0 Then
            sVrstaPlacanjaSQL = " and IDPlacanja=" & Me.cboFilterVrstePlacanja.SelectedValue
        Else
            sVrstaPlacanjaSQL = ""
        End If

        ' An example: with customer 15 selected and chkVirman unchecked, the fragment is " and
        ' (Kupac = 15 and BrojR1=0) ". With ID 0 selected it becomes " and (Kupac<>0 and BrojR1=0)
        ' ".
        If Me.chkFilterR1.Checked = True Then
            If Me.chkVirman.Checked Then
                If Me.cboFilterKupac.SelectedValue = 0 Then
                    sKupacSQL = " and (Kupac<>0 and BrojR1<>0) "
                Else
                    sKupacSQL = " and (Kupac = " & Me.cboFilterKupac.SelectedValue & " and BrojR1<>0) "
                End If
            Else
                If Me.cboFilterKupac.SelectedValue = 0 Then
                    sKupacSQL = " and (Kupac<>0 and BrojR1=0) "
                Else
                    sKupacSQL = " and (Kupac = " & Me.cboFilterKupac.SelectedValue & " and BrojR1=0) "
                End If
            End If
        Else
            sKupacSQL = ""
        End If

        Try
            If Me.rbZakljuceni.Checked = True Then
                ' The inner join drops headers that have no payment rows. Iznos is the sum of each
                ' header's payments that pass the filters, so a payment-type filter shrinks it to
                ' that type only. BrojHEX prints brracuna as six hex digits, for example 255 gives
                ' 0000FF. The date range includes both whole end days.
                dt = modSmartOffice.SelectResult("Select x.id,x.broj,x.brojhex,x.datum,x.datumracuna1,x.PopustRacun,x.iznos,x.Stol,x.ZKI,x.JIR,x.ParagonBrRacun from " & _
                "(Select MPRGlava.ID, " & _
                "MprGlava.BrRacuna as Broj, " & _
                "CONVERT(char(6), CONVERT(VARBINARY(3),brracuna), 2) as BrojHEX, " & _
                "MprGlava.Datum, " & _
                "MPRGlava.Popust as PopustRacun, " & _
                "MprGlava.DatumRacuna + MprGlava.Sat as DatumRacuna1 , " & _
                "sum(MPRPlacanja.Iznos) as Iznos, MPRGlava.Stol,MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun " & _
                "from MprGlava inner join MPRPlacanja  on mprglava.id=MPRPlacanja.id  " & _
                "where MPRGlava.mt=" & Me.cboMT.SelectedValue & " and MprGlava.Kasa=" & Me.cboKasa.SelectedValue & _
                " and MprGlava.Datum between'" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & sOperaterSQL & _
                sVrstaPlacanjaSQL & sKupacSQL & _
                " GROUP BY MprGlava.ID,MprGlava.BrRacuna,MprGlava.Datum,MPRGlava.Popust,MprGlava.DatumRacuna,MprGlava.Sat,MPRGlava.Stol,MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun)x" & _
                " ORDER BY x.DatumRacuna1", Nothing, True)
                Me.dgvGlave.DataSource = dt

                ' The total sums payments of headers matching MT, Kasa, date, operator and
                ' customer. Here the operator and customer fragments sit inside the MprGlava
                ' subquery, while the payment-type fragment filters the outer MPRPlacanja rows.
                sSql = " SELECT sum(Iznos) as Iznos from MPRPlacanja where id in (  select ID From MprGlava where (MprGlava.mt=" & Me.cboMT.SelectedValue & ")" & _
                       " and (MprGlava.Kasa=" & Me.cboKasa.SelectedValue & ") and (MprGlava.Datum between'" & _
                      Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & sOperaterSQL & sKupacSQL & "))" & sVrstaPlacanjaSQL
                dt = modSmartOffice.SelectResult(sSql, Nothing, True)
                ' SUM over no rows returns NULL, so an empty result shows 0.
                If IsDBNull(dt.Rows(0).Item("Iznos")) Then
                    Me.nudUkupanIznos.Value = 0
                Else
                    Me.nudUkupanIznos.Value = dt.Rows(0).Item("Iznos")
                End If

            Else
                ' This branch has no date condition, so the date pickers have no effect. It lists
                ' every receipt for the MT and Kasa that passes the other filters.
                dt = modSmartOffice.SelectResult("Select x.id,x.broj,x.brojhex,x.datum,x.datumracuna1,x.PopustRacun,x.iznos,x.Stol,x.ZKI,x.JIR,x.ParagonBrRacun from " & _
                "(Select RacuniG.ID, " & _
                "RacuniG.BrRacuna as Broj, " & _
                "CONVERT(char(6), CONVERT(VARBINARY(3),brracuna), 2) as BrojHEX, " & _
                "RacuniG.Datum, RacuniG.Popust as PopustRacun," & _
                "RacuniG.DatumRacuna + RacuniG.Sat as DatumRacuna1 , " & _
                "sum(RacuniP.Iznos) as Iznos, RacuniG.Stol,RacuniG.ZKI, RacuniG.JIR, RacuniG.ParagonBrRacun " & _
                "from RacuniG inner join RacuniP  on RacuniG.id=RacuniP.id  " & _
                "where RacuniG.mt=" & Me.cboMT.SelectedValue & " and RacuniG.Kasa=" & Me.cboKasa.SelectedValue & sOperaterSQL & sVrstaPlacanjaSQL & sKupacSQL & _
                " GROUP BY RacuniG.ID,RacuniG.BrRacuna,RacuniG.Datum,RacuniG.Popust, RacuniG.DatumRacuna,RacuniG.Sat,RacuniG.Stol,RacuniG.ZKI, RacuniG.JIR, RacuniG.ParagonBrRacun)x" & _
                " ORDER BY x.DatumRacuna1", Nothing, True)
                Me.dgvGlave.DataSource = dt

                ' This total has no date condition either, which keeps it consistent with the
                ' header list above.
                sSql = "SELECT sum(Iznos) as Iznos from RacuniP where id in (  select ID From RacuniG where (RacuniG.mt=" & Me.cboMT.SelectedValue & ")" & _
                " and (RacuniG.Kasa=" & Me.cboKasa.SelectedValue & " " & sOperaterSQL & sKupacSQL & "))" & sVrstaPlacanjaSQL

                dt = modSmartOffice.SelectResult(sSql, Nothing, True)
                If IsDBNull(dt.Rows(0).Item("Iznos")) Then
                    Me.nudUkupanIznos.Value = 0
                Else
                    Me.nudUkupanIznos.Value = dt.Rows(0).Item("Iznos")
                End If

            End If

            ' Clears selection so that no header appears selected after rebinding.
            Me.dgvGlave.ClearSelection()
            Me.dgvStavke.ClearSelection()
            Me.dgvPlacanja.ClearSelection()

            modSmartOffice.poruka_radim(True, "", "")

        Catch ex As Exception
            ' poruka_radim(True) runs here too, so the pair opened at the start is closed even
            ' when a query fails.
            modSmartOffice.poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5124, "GREŠKA PRI PRIKAZU RAČUNA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(5125, "PREGLED RAČUNA"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Refills cboKasa for the selected MT, both on user change and from Load. Setting
    ''' cboMT.DataSource before ValueMember may raise this event while SelectedValue is not yet an
    ''' MT value. In that case, or on any query failure, the empty Catch leaves cboKasa as it was.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            Me.cboKasa.DataSource = modSmartOffice.SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            Me.cboKasa.DisplayMember = "NazivBrivovik"
            Me.cboKasa.ValueMember = "BrBrivovik"
        Catch ex As Exception
        End Try
    End Sub

End Class
