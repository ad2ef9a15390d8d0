' Recalculates the NC column on stock documents for one location (cboMT) or all of them, over the
' date range dtpOd–dtpDo, for all articles or for the single article in nudIDArtikla.
' btnAzuriraj_Click validates the request and repeats the chosen routine nudBrojAzuriranja times.
' Start dates before 2014 use the row-by-row routines (AzurirajTrgovacki, AzurirajUgo,
' AzurirajJedanArtikl), which call AzurirajNC per article and then roll NC up through production,
' MPR and Racuni tables with UPDATE statements. Later start dates use the AzurirajNC stored
' procedure through AzurirajNCNew. Two further buttons copy VPC data from production calculations
' into production lines and copy NC from outgoing transfers into their incoming counterparts. All
' work runs on the UI thread, using Application.DoEvents to repaint and disabling
' GroupBox2/GroupBox3 while it runs.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmAzurirajNC
    ''' <summary>
    ''' Set only by dtpOd_Validating, from PostojiLock for the chosen start date and location.
    ''' </summary>
    Private LockPeriod As Boolean = False
    Dim myDataTable As New DataTable("SKLKartica")
    Dim mMT As Long = 0

    Public Sub New()
        InitializeComponent()
        ' The form's background colour comes from mod_style.postavi_boje, which is given the form
        ' itself.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so assigning MsgBoxLocalizer here
        ' affects every DevExpress editor in the process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmAzurirajNC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only active locations are offered, sorted by name; SelectedValue is the MT key that
        ' every query on this form splices into its SQL.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Preselects the location saved under Bratenex/OM/DefMT, with "0" when nothing is stored.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        Try
            Dim tLock As DataTable
            ' The default start is the day after the latest lock row (highest RB). For example, a
            ' LockDatum of 31.03 gives a dtpOd of 01.04 at 00:00:00. With no lock row, the start
            ' is 1 January of the current year. Any failure is swallowed and leaves dtpOd as it
            ' was.
            tLock = SelectResult("Select * from Lock where MT=" & cboMT.SelectedValue & " order by RB desc", Nothing, True)
            If tLock.Rows.Count > 0 Then
                ' Format produces text that is converted back to a Date on assignment, so the time
                ' part is dropped.
                dtpOd.Value = Format(Convert.ToDateTime(tLock.Rows(0)("LockDatum")).AddDays(1), "dd.MM.yyyy 00:00:00")
            Else
                dtpOd.Value = Format(DateSerial(Date.Now.Year, 1, 1), "dd.MM.yyyy 00:00:00")
            End If
        Catch ex As Exception
        End Try
        ' The end date defaults to today at midnight. Every query widens it to 23:59:59 when it
        ' needs the whole day.
        dtpDo.Value = Date.Now.Date
        ' The VPC button and the lock checkbox are shown only for the exact user name
        ' "Administrator" combined with gUserID 99999999. For every other user chkGledajLock stays
        ' checked but hidden, so the lock flag passed to AzurirajNC is always True for them.
        If gUserName = "Administrator" And gUserID = 99999999 Then
            btnAzurirajVPC.Visible = True
            chkGledajLock.Visible = True
            chkGledajLock.Checked = True
        Else
            btnAzurirajVPC.Visible = False
            chkGledajLock.Visible = False
            chkGledajLock.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Recomputes ProizvodnjaS.NC from its norm rows, using the same start-date rule as the
    ''' row-by-row routines. Any error is shown in a message box, and the progress UI is reset
    ''' either way.
    ''' </summary>
    Private Sub AzurirajProizvodnju()
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        Dim mDatumOdInvRedovna As DateTime
        Dim mDatumZadnjegLocka As DateTime, mDatumZaUpdate As DateTime = dtpOd.Value
        Dim mImaLck As Boolean = False, mImaInv As Boolean = False
        Dim tLCK As DataTable = Nothing, tINV As DataTable = Nothing
        Try
            tLCK = Nothing
            ' Finds the latest lock dated no later than dtpDo. This query orders by LockDatum,
            ' whereas the form load orders by RB.
            tLCK = SelectResult("Select RB,LockDatum from Lock where MT=" & cboMT.SelectedValue & " and LockDatum <= '" & Format(dtpDo.Value, "yyyy-MM-dd HH:mm:ss") & "' order by LockDatum DESC", Nothing, True)
            If tLCK.Rows.Count > 0 Then
                mImaLck = True
                mDatumZadnjegLocka = tLCK.Rows(0)("LockDatum")
            End If
            tINV = Nothing
            ' Finds closed (zakljuceno=1), non-cancelled (storno=0) inventories with
            ' VrstaInventure=1 that were closed between the current start and dtpDo. Only the
            ' Datum of the first row, the newest, is used, even though the join returns one row
            ' per inventory line.
            tINV = SelectResult(" Select InventuraG.ID, InventuraG.Datum, InventuraS.KolicinaPoslije, InventuraS.NC from InventuraG " _
                & " inner join InventuraS on InventuraG.ID= InventuraS.ID " _
                & " where InventuraG.mt = " & cboMT.SelectedValue _
                & " and InventuraG.zakljuceno=1 and InventuraG.storno=0 " _
                & " and InventuraG.VrstaInventure=1 " _
                & " and InventuraG.DatumZaklj >= '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' " _
                & " and InventuraG.DatumZaklj <= '" & Format(dtpDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " _
                & " order by Datum desc ", Nothing, True)
            If tINV.Rows.Count > 0 Then
                mImaInv = True
                mDatumOdInvRedovna = tINV.Rows(0)("Datum")
            End If
            ' The start becomes the later of the lock date and the inventory date, but never
            ' earlier than dtpOd. Example: lock 31.03, inventory 02.05, dtpOd 01.04 gives 02.05.
            ' Lock 31.01 with no inventory and dtpOd 01.04 gives 01.04. When neither is found, the
            ' start stays at dtpOd.
            If mImaLck = True And mImaInv = True Then
                If mDatumZadnjegLocka >= mDatumOdInvRedovna Then
                    mDatumZaUpdate = mDatumZadnjegLocka
                ElseIf mDatumZadnjegLocka < mDatumOdInvRedovna Then
                    mDatumZaUpdate = mDatumOdInvRedovna
                End If
                If mDatumZaUpdate < dtpOd.Value Then
                    mDatumZaUpdate = dtpOd.Value
                End If
            ElseIf mImaLck = True And mImaInv = False Then
                mDatumZaUpdate = mDatumZadnjegLocka
                If mDatumZaUpdate < dtpOd.Value Then
                    mDatumZaUpdate = dtpOd.Value
                End If
            ElseIf mImaLck = False And mImaInv = True Then
                mDatumZaUpdate = mDatumOdInvRedovna
                If mDatumZaUpdate < dtpOd.Value Then
                    mDatumZaUpdate = dtpOd.Value
                End If
            End If
            ' Each ProizvodnjaS line, matched on idGlave and BrStavke, gets the sum of
            ' NormativNetto*NC over its ProizvodnjaN rows, rounded to 5 decimals. Example: norms
            ' 0.2×10 and 0.5×4 give 4.00000. Only productions closed between the start and the end
            ' of the dtpDo day are touched, and lines with no norm rows keep their NC because of
            ' the inner join.
            myCommand.CommandText = "update C SET C.NC = isnull(A.SumOfAmount,0) from ProizvodnjaS C Inner Join ( " _
                & "Select round(Sum(NormativNetto*NC),5) As SumOfAmount,id, BrStavke From ProizvodnjaN where Id in (Select ID from ProizvodnjaG where MT=" & cboMT.SelectedValue _
                & " and ProizvodnjaG.DatumZaklj between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "') " _
                & "Group By id,BrStavke) As A " _
                & "on A.id = C.idGlave and A.BrStavke=C.BrStavke"
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(3552, "GREŠKA PRI AŽURIRANJU PROIZVODNJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The status and progress controls are cleared after success and after a reported error
        ' alike.
        Me.lblStatus.Text = ""
        Me.pbAzuriranje.Visible = False
        Me.pbAzuriranje.Value = 0
        Me.lblNazivArtikla.Text = ""
    End Sub

    Private Sub btnAzuriraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzuriraj.Click
        ' The run is refused while ZBO_Z returns Nothing for the selected location.
        If ZBO_Z(CInt(cboMT.SelectedValue)) = Nothing Then
            Call Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        ' With remote connections, the location's IDDB_MTDB is compared with this database's IDDB.
        ' A non-main database that owns the location is refused when MT_ULDOK is False, and the
        ' main database that does not own it is refused when MT_ULDOK is True. Every other
        ' combination continues.
        If OvaBaza.ImaUdaljeneKonekcije Then
            If OvaBaza.IDDB = DictPostavkeRadaMT(cboMT.SelectedValue).IDDB_MTDB And Not OvaBaza.IsGlavna Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_ULDOK = False Then
                    XtraMessageBox.Show(ml_string(3553, "NA OVOJ BAZI PODATAKA SE NE RADE ULAZI.") & vbNewLine & ml_string(3554, "NE MOŽETE AŽURIRATI NC"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            ElseIf OvaBaza.IDDB <> DictPostavkeRadaMT(cboMT.SelectedValue).IDDB_MTDB And OvaBaza.IsGlavna Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_ULDOK = True Then
                    XtraMessageBox.Show(ml_string(3553, "NA OVOJ BAZI PODATAKA SE NE RADE ULAZI.") & vbNewLine & ml_string(3554, "NE MOŽETE AŽURIRATI NC"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        End If

        ' In single-article mode, an article ID of 0 means no article has been picked through the
        ' EAN field yet.
        If Not chkSviArtikli.Checked And nudIDArtikla.Value = 0 Then
            XtraMessageBox.Show(ml_string(3555, "ODABERITE ARTIKL ZA AŽURIRANJE"), ml_string(3556, "AŽURIRANJE NC"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtEAN.SelectAll()
            txtEAN.Focus()
            Exit Sub
        End If

        ' Both dates must fall in the same calendar year. For example, 15.12 to 10.01 is rejected
        ' before anything is written.
        If Me.dtpOd.Value.Year <> Me.dtpDo.Value.Year Then
            XtraMessageBox.Show(ml_string(3557, "NABAVNU CIJENU MOŽETE AŽURIRATI UNUTAR ISTE GODINE !"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If XtraMessageBox.Show(ml_string(3558, "ŽELITE LI AŽURIRATI NC ?"), ml_string(3556, "AŽURIRANJE NC"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try

            Call poruka_radim(False, "", "Ažuriram nabavne cijene...")
            ' The log entry records the location and the requested range before any update runs.
            Call LOG(CInt(Me.cboMT.SelectedValue), 0, ml_string(3559, "AŽURIRANJE NC - od: ") & Format(dtpOd.Value, "dd.MM.yyyy") & " do: " & Format(dtpDo.Value, "dd.MM.yyyy"))

            Dim l, m As Decimal
            l = 0
            ' The whole pass is repeated nudBrojAzuriranja times, so later passes start from the
            ' NC values the previous pass wrote. A value of 1 gives one pass; 0 makes the loop run
            ' from 0 to -1, so nothing runs. lblCount shows the current pass number.
            m = nudBrojAzuriranja.Value - 1
            For l = 0 To m
                lblCount.Text = l + 1
                Application.DoEvents()

                ' Checked means only the selected location is processed; unchecked means every
                ' location in the combo is processed in turn.
                If chkSamoOdabranoMT.Checked Then
                    If chkSviArtikli.Checked Then
                        If rbSve.Checked Then
                            ' The start year decides the engine. Before 2014, rbSve runs
                            ' AzurirajTrgovacki then AzurirajUgo. From 2014 on, every radio option
                            ' calls the same AzurirajNCNew, which does not read the radio buttons.
                            If Year(Me.dtpOd.Value) < 2014 Then
                                Call AzurirajTrgovacki()
                                Call AzurirajUgo()
                            Else
                                Call AzurirajNCNew()
                            End If

                        ElseIf rbTrgovina.Checked Then
                            If Year(Me.dtpOd.Value) < 2014 Then
                                Call AzurirajTrgovacki()
                            Else
                                Call AzurirajNCNew()
                            End If
                        ElseIf rbUgostiteljstvo.Checked Then
                            If Year(Me.dtpOd.Value) < 2014 Then
                                Call AzurirajUgo()
                            Else
                                Call AzurirajNCNew()
                            End If
                        End If
                    Else
                        'ako NC buba natrag
                        If Year(Me.dtpOd.Value) < 2014 Then
                            ' Single article with a pre-2014 start uses AzurirajJedanArtikl. From
                            ' 2014 on, AzurirajNCNew receives the article ID because chkSviArtikli
                            ' is unchecked.
                            Call AzurirajJedanArtikl()
                        Else
                            Call AzurirajNCNew()
                        End If
                    End If
                Else
                    Dim i As Integer
                    ' Setting SelectedIndex fires cboMT_SelectedIndexChanged, which resets dtpOd
                    ' for that location to the day after its latest lock, or to 1 January of the
                    ' current year. The user's own start date is therefore replaced for each
                    ' location, and the pre-2014 check is made per location. Only the all-articles
                    ' branch exists here, so single-article mode does nothing for any location.
                    ' The combo is left on the last location afterwards.
                    For i = 0 To Me.cboMT.Items.Count - 1
                        cboMT.SelectedIndex = i
                        Application.DoEvents()
                        If chkSviArtikli.Checked Then
                            If rbSve.Checked Then
                                If Year(Me.dtpOd.Value) < 2014 Then
                                    Call AzurirajTrgovacki()
                                    Call AzurirajUgo()
                                Else
                                    Call AzurirajNCNew()
                                End If

                            ElseIf rbTrgovina.Checked Then
                                If Year(Me.dtpOd.Value) < 2014 Then
                                    Call AzurirajTrgovacki()
                                Else
                                    Call AzurirajNCNew()
                                End If
                            ElseIf rbUgostiteljstvo.Checked Then
                                If Year(Me.dtpOd.Value) < 2014 Then
                                    Call AzurirajUgo()
                                Else
                                    Call AzurirajNCNew()
                                End If
                            End If
                        End If
                    Next
                End If
            Next

            ' poruka_radim(True, ...) removes the busy message opened before the loop; the Catch
            ' block does the same before reporting the error.
            Call poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3577, "Ažuriranje NC je završeno !"), ml_string(3556, "AŽURIRANJE NC"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            Call poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(3556, "AŽURIRANJE NC"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Pre-2014 path for the trading articles (Vrsta 9 or 96): it builds a list of the articles
    ''' that appear in any of the location's documents, calls AzurirajNC for each, and does no
    ''' rollup afterwards.
    ''' </summary>
    Private Sub AzurirajTrgovacki()
        Dim mStr As String = "", mImaLck As Boolean = False, mImaInv As Boolean = False
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Dim i As Long, mNC As Decimal = 0, mNajvecaNC As Decimal = 0
        Dim tArtikli As DataTable, tt As DataTable = Nothing, ttArt As DataTable
        Dim mDatumZadnjegLocka As DateTime, mDatumOdInvRedovna As DateTime
        Dim mDatumZaUpdate As DateTime = dtpOd.Value
        Try
            ' Disabling both group boxes stops the user from changing the location, dates or
            ' options while DoEvents keeps the form responsive.
            Me.GroupBox2.Enabled = False
            Me.GroupBox3.Enabled = False

            Me.lblStatus.Text = ml_string(3560, "Ažuriram trgovačke artikle")
            Me.pbAzuriranje.Visible = True
            Application.DoEvents()
            Me.pbAzuriranje.Value = 0
            ttArt = Nothing
            ttArt = SelectResult("Select RB,LockDatum from Lock where MT=" & cboMT.SelectedValue & " and LockDatum <= '" & Format(dtpDo.Value, "yyyy-MM-dd HH:mm:ss") & "' order by LockDatum DESC", Nothing, True)
            If ttArt.Rows.Count > 0 Then
                mImaLck = True
                mDatumZadnjegLocka = ttArt.Rows(0)("LockDatum")
            End If
            tt = Nothing
            tt = SelectResult(" Select InventuraG.ID, InventuraG.Datum, InventuraS.KolicinaPoslije, InventuraS.NC from InventuraG " _
                & " inner join InventuraS on InventuraG.ID= InventuraS.ID " _
                & " where InventuraG.mt = " & cboMT.SelectedValue _
                & " and InventuraG.zakljuceno=1 and InventuraG.storno=0 " _
                & " and InventuraG.VrstaInventure=1 " _
                & " and InventuraG.DatumZaklj >= '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' " _
                & " and InventuraG.DatumZaklj <= '" & Format(dtpDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " _
                & " order by Datum desc ", Nothing, True)
            If tt.Rows.Count > 0 Then
                mImaInv = True
                mDatumOdInvRedovna = tt.Rows(0)("Datum")
            End If
            ' The same start-date rule as AzurirajProizvodnju applies: the later of the lock and
            ' the inventory date, never earlier than dtpOd.
            If mImaLck = True And mImaInv = True Then
                If mDatumZadnjegLocka >= mDatumOdInvRedovna Then
                    mDatumZaUpdate = mDatumZadnjegLocka
                ElseIf mDatumZadnjegLocka < mDatumOdInvRedovna Then
                    mDatumZaUpdate = mDatumOdInvRedovna
                End If
                If mDatumZaUpdate < dtpOd.Value Then
                    mDatumZaUpdate = dtpOd.Value
                End If
            ElseIf mImaLck = True And mImaInv = False Then
                mDatumZaUpdate = mDatumZadnjegLocka
                If mDatumZaUpdate < dtpOd.Value Then
                    mDatumZaUpdate = dtpOd.Value
                End If
            ElseIf mImaLck = False And mImaInv = True Then
                mDatumZaUpdate = mDatumOdInvRedovna
                If mDatumZaUpdate < dtpOd.Value Then
                    mDatumZaUpdate = dtpOd.Value
                End If
            End If

            ' The article list covers the whole year of the start date, from 1 January of
            ' mDatumZaUpdate's year, not just from mDatumZaUpdate. It unions the article IDs from
            ' PrimkeS, from MedjusklS as sender (Ulaz=0, Otpremno) and as receiver (Ulaz=1,
            ' Dopremno), and from OtpisS, PovratS, OtpremnicaS, InventuraS, MprStavke (filtered on
            ' Datum rather than DatumZaklj) and ProizvodnjaS. The outer GROUP BY collapses
            ' duplicates, so each article appears once, ordered by ID.
            mStr = " select Artikli.Naziv, Artikli.Porez, Artikli.Ambalaza, X.IDartikla from Artikli " _
                & "INNER JOIN (select IDArtikla from PrimkeS where IDGlave in (Select Id from PrimkeG where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from MedjusklS where IDGlave in " _
                & "(Select ID from MedjusklG where (Ulaz=0) and (Otpremno=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from MedjusklS where IDGlave in " _
                & "(Select ID from MedjusklG where (Ulaz=1) and (Dopremno=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all  " _
                & "select IDArtikla from OtpisS where IDGlave in " _
                & "(Select ID from OtpisG where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from PovratS  where IDGlave in " _
                & "(Select ID from PovratG where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from OtpremnicaS  where ID in " _
                & "(Select ID from OtpremnicaG  where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from InventuraS  where ID in " _
                & "(Select ID from InventuraG where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from MprStavke where ID in " _
                & "(Select ID from MprGlava where (MT=" & cboMT.SelectedValue _
                & ") and (Datum between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from ProizvodnjaS  where IDGlave in " _
                & "(Select ID from ProizvodnjaG  where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla ) X " _
                & "on Artikli.ID=X.IDArtikla where (Artikli.Vrsta = 9 or Artikli.Vrsta = 96) " _
                & "group by X.IDArtikla, Artikli.Porez, Artikli.Ambalaza, Artikli.Naziv order by IDArtikla "

            tArtikli = SelectResult(mStr, Nothing, True)

            ' The bar's maximum is the article count; the loop index runs up to count-1, and the
            ' label shows it zero-based against the total.
            Me.pbAzuriranje.Maximum = tArtikli.Rows.Count

            For i = 0 To tArtikli.Rows.Count - 1

                Me.pbAzuriranje.Value = i
                lblNazivArtikla.Text = ml_string(3561, "IDArtikla: ") & tArtikli.Rows(CInt(i))("IDArtikla") & ml_string(3562, " -    Ažuriram: ") & i & " / " & tArtikli.Rows.Count
                Application.DoEvents()
                ' Each article is recalculated from mDatumZaUpdate to 23:59:59 on dtpDo, for this
                ' location, with the chkGledajLock flag.
                tt = AzurirajNC(CLng(cboMT.SelectedValue), CLng(tArtikli.Rows(CInt(i))("IDArtikla")), mDatumZaUpdate, CDate(Format(dtpDo.Value, "yyyy-MM-dd 23:59:59")), chkGledajLock.Checked)

            Next i

            ' The group boxes are re-enabled on both the success path and the error path, so a
            ' failing article does not leave the form locked.
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
        Catch ex As Exception
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
            XtraMessageBox.Show(ex.Message, ml_string(3563, "AŽURIRANJE NC - TRGOVAČKI ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        lblStatus.Text = ""
        pbAzuriranje.Visible = False
        pbAzuriranje.Value = 0
    End Sub

    ''' <summary>
    ''' Pre-2014 path for articles of Vrsta 2 or 3. After calling AzurirajNC per article, it rolls
    ''' NC up in dependency order: production lines from their norms, MPR norms from production, MPR
    ''' lines from norms, Racuni norms from production, and Racuni lines from norms.
    ''' </summary>
    Private Sub AzurirajUgo()
        Dim mStr As String = "", mImaLck As Boolean = False, mImaInv As Boolean = False
        Dim i As Long
        Dim tArtikli As DataTable, tt As DataTable = Nothing, ttArt As DataTable
        Dim mDatumZadnjegLocka As DateTime, mDatumOdInvRedovna As DateTime
        Dim mDatumZaUpdate As DateTime = dtpOd.Value
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            lblStatus.Text = ml_string(3564, "Ažuriram ugostiteljske artikle")
            pbAzuriranje.Visible = True
            Application.DoEvents()
            pbAzuriranje.Value = 0

            ttArt = Nothing
            ttArt = SelectResult("Select RB,LockDatum from Lock where MT=" & cboMT.SelectedValue & " and LockDatum <= '" & Format(dtpDo.Value, "yyyy-MM-dd HH:mm:ss") & "' order by LockDatum DESC", Nothing, True)
            If ttArt.Rows.Count > 0 Then
                mImaLck = True
                mDatumZadnjegLocka = ttArt.Rows(0)("LockDatum")
            End If
            tt = Nothing
            ' Unlike the trading path, the inventory lookup also requires VrstaSkladista='U', so
            ' only those inventories can move the start date.
            tt = SelectResult(" Select InventuraG.ID, InventuraG.Datum, InventuraS.KolicinaPoslije, InventuraS.NC from InventuraG " _
                & " inner join InventuraS on InventuraG.ID= InventuraS.ID " _
                & " where InventuraG.mt = " & cboMT.SelectedValue _
                & " and InventuraG.zakljuceno=1 and InventuraG.storno=0 " _
                & " and InventuraG.VrstaInventure=1 and VrstaSkladista='U'" _
                & " and InventuraG.DatumZaklj >= '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' " _
                & " and InventuraG.DatumZaklj <= '" & Format(dtpDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " _
                & " order by Datum desc ", Nothing, True)
            If tt.Rows.Count > 0 Then
                mImaInv = True
                mDatumOdInvRedovna = tt.Rows(0)("Datum")
            End If
            If mImaLck = True And mImaInv = True Then
                If mDatumZadnjegLocka >= mDatumOdInvRedovna Then
                    mDatumZaUpdate = mDatumZadnjegLocka
                ElseIf mDatumZadnjegLocka < mDatumOdInvRedovna Then
                    mDatumZaUpdate = mDatumOdInvRedovna
                End If
                If mDatumZaUpdate < dtpOd.Value Then
                    mDatumZaUpdate = dtpOd.Value
                End If
            ElseIf mImaLck = True And mImaInv = False Then
                mDatumZaUpdate = mDatumZadnjegLocka
                If mDatumZaUpdate < dtpOd.Value Then
                    mDatumZaUpdate = dtpOd.Value
                End If
            ElseIf mImaLck = False And mImaInv = True Then
                mDatumZaUpdate = mDatumOdInvRedovna
                If mDatumZaUpdate < dtpOd.Value Then
                    mDatumZaUpdate = dtpOd.Value
                End If
            End If

            ' This list adds ingredient IDs (IDSastojka) from MprNorm and ProizvodnjaN to the
            ' document sources used by the trading path, so raw materials used only inside recipes
            ' or production are recalculated too.
            mStr = " select Artikli.Naziv, Artikli.Porez, Artikli.Ambalaza, X.IDartikla from Artikli " _
                & "INNER JOIN (select IDArtikla from PrimkeS where IDGlave in (Select Id from PrimkeG where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from MedjusklS where IDGlave in " _
                & "(Select ID from MedjusklG where (Ulaz=0) and (Otpremno=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from MedjusklS where IDGlave in " _
                & "(Select ID from MedjusklG where (Ulaz=1) and (Dopremno=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all  " _
                & "select IDArtikla from OtpisS where IDGlave in " _
                & "(Select ID from OtpisG where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from PovratS  where IDGlave in " _
                & "(Select ID from PovratG where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from OtpremnicaS  where ID in " _
                & "(Select ID from OtpremnicaG  where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDArtikla from InventuraS  where ID in " _
                & "(Select ID from InventuraG where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDSastojka as IDArtikla from MprNorm where ID in " _
                & "(Select ID from MprGlava where (MT=" & cboMT.SelectedValue _
                & ") and (Datum between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDSastojka " _
                & "union all " _
                & "select IDArtikla from MprStavke where ID in " _
                & "(Select ID from MprGlava where (MT=" & cboMT.SelectedValue _
                & ") and (Datum between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla " _
                & "union all " _
                & "select IDSastojka as IDArtikla from ProizvodnjaN where ID in " _
                & "(Select ID from ProizvodnjaG where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDSastojka " _
                & "union all " _
                & "select IDArtikla from ProizvodnjaS  where IDGlave in " _
                & "(Select ID from ProizvodnjaG  where (MT=" & cboMT.SelectedValue _
                & ") and (DatumZaklj between '" & Format(DateSerial(mDatumZaUpdate.Year, 1, 1), "yyyy-MM-dd") _
                & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") _
                & "')) group by IDArtikla ) X " _
                & "on Artikli.ID=X.IDArtikla where (Artikli.vrsta=2 or Artikli.vrsta=3) " _
                & "group by X.IDArtikla, Artikli.Porez, Artikli.Ambalaza, Artikli.Naziv order by IDArtikla "


            tArtikli = SelectResult(mStr, Nothing, True)

            Me.pbAzuriranje.Maximum = tArtikli.Rows.Count

            For i = 0 To tArtikli.Rows.Count - 1

                Me.pbAzuriranje.Value = i
                lblNazivArtikla.Text = ml_string(3561, "IDArtikla: ") & tArtikli.Rows(CInt(i))("IDArtikla") & ml_string(3562, " -    Ažuriram: ") & i & " / " & tArtikli.Rows.Count
                Application.DoEvents()
                tt = AzurirajNC(CLng(cboMT.SelectedValue), CLng(tArtikli.Rows(CInt(i))("IDArtikla")), mDatumZaUpdate, CDate(Format(dtpDo.Value, "yyyy-MM-dd 23:59:59")), chkGledajLock.Checked)

            Next i

            ' Production lines are recalculated first, because the next two rollups copy
            ' ProizvodnjaS.NC into norm rows. The formula is the same as in AzurirajProizvodnju.
            myCommand.CommandText = "update C SET C.NC = isnull(A.SumOfAmount,0) from ProizvodnjaS C Inner Join ( " _
                & "Select round(Sum(NormativNetto*NC),5) As SumOfAmount,id, BrStavke From ProizvodnjaN where Id in (Select ID from ProizvodnjaG where MT=" & cboMT.SelectedValue _
                & " and ProizvodnjaG.DatumZaklj between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "') " _
                & "Group By id,BrStavke) As A " _
                & "on A.id = C.idGlave and A.BrStavke=C.BrStavke"
            myCommand.ExecuteNonQuery()

            ' MPRNorm rows whose ingredient was produced at this location get that production
            ' line's NC. The production side filters on ProizvodnjaG.Datum, while the MPR side is
            ' limited to MPRGlava rows of this location dated within the range.
            myCommand.CommandText = " UPDATE dbo.MPRNorm " _
                & "SET NC = isnull(x.NormNC,0) " _
                & "from MPRNorm " _
                & "inner join " _
                & " (Select ProizvodnjaS.IDArtikla, NC as NormNC from ProizvodnjaS " _
                & " where ProizvodnjaS.IDGlave in (Select ProizvodnjaG.ID from ProizvodnjaG " _
                & " where MT = " & cboMT.SelectedValue _
                & " and Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                & " Group By ProizvodnjaG.ID))x " _
                & " on MPRNorm.IDSastojka = x.IDArtikla" _
                & " INNER JOIN dbo.MPRGlava ON mprglava.id=dbo.MPRNorm.Id" _
                & " WHERE mprglava.mt=" & cboMT.SelectedValue & " AND dbo.MPRGlava.datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'"

            myCommand.ExecuteNonQuery()

            ' Zeroing MPR lines other than Vrsta 9/96 before the rollup means a line with no
            ' matching norm group ends at 0 instead of keeping an old NC. The lower bound is the
            ' start date without its time, so the whole start day is included.
            myCommand.CommandText = " UPDATE MPRStavke" _
                & " SET MPRStavke.NC = 0 " _
                & " where MPRStavke.ID in " _
                & " (Select MPRGlava.ID from MPRGlava " _
                & " where MPRGlava.MT = " & cboMT.SelectedValue _
                & " and MPRGlava.Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "') and (MPRStavke.Vrsta <> 9 and MPRStavke.Vrsta <> 96)"

            myCommand.ExecuteNonQuery()

            ' Per MPR line (ID, BrStavke), the norm sum is Normativ*NC when the highest component
            ' Vrsta is not 4, 9, 96 or 93. When it is 4, each term is also multiplied by kolicina,
            ' and a line of Vrsta 4 then divides the sum by its own kolicina. Example: norms
            ' 0.1×20 and 2×0.5 give 3. Any other highest Vrsta makes the CASE return NULL, so
            ' isnull stores 0.
            myCommand.CommandText = " UPDATE dbo.MPRStavke " _
                & "SET NC = CASE WHEN mprstavke.Vrsta <> 4 then isnull(x.NormNC,0) else isnull(x.NormNC/mprstavke.kolicina,0) end " _
                & "from MPRStavke " _
                & "inner join " _
                & "(Select MPRNorm.ID,MPRNorm.BrStavke, CASE WHEN (MAX(artikli.vrsta)<>4 and MAX(artikli.vrsta)<>9 and MAX(artikli.vrsta)<>96 and MAX(artikli.vrsta)<>93) THEN Sum(ISNULL(Normativ,0)*ISNULL(NC,0)) WHEN MAX(artikli.vrsta)=4 then Sum(ISNULL(Normativ,0)*ISNULL(NC,0)*ISNULL(kolicina,0)) END as NormNC from MPRNorm LEFT JOIN Artikli ON MPRNorm.IDArtikla = Artikli.ID " _
                & "where MPRNorm.ID in (Select MPRGlava.ID from MPRGlava " _
                & "where MT= " & cboMT.SelectedValue _
                & " and Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                & " Group By MPRGlava.ID)" _
                & " group by MPRNorm.ID,MPRNorm.BrStavke)x" _
                & " on MPRStavke.ID = x.Id and MPRStavke.BrStavke = x.BrStavke"

            myCommand.ExecuteNonQuery()

            ' Same copy as for MPRNorm, applied to the RacuniN norm rows of this location's Racuni
            ' documents.
            myCommand.CommandText = " UPDATE dbo.RacuniN " _
                & "SET NC = isnull(x.NormNC,0) " _
                & "from RacuniN " _
                & "inner join " _
                & " (Select ProizvodnjaS.IDArtikla, NC as NormNC from ProizvodnjaS " _
                & " where ProizvodnjaS.IDGlave in (Select ProizvodnjaG.ID from ProizvodnjaG " _
                & " where MT = " & cboMT.SelectedValue _
                & " and Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                & " Group By ProizvodnjaG.ID))x " _
                & " on RacuniN.IDSastojka = x.IDArtikla" _
                & " INNER JOIN dbo.RacuniG ON RacuniG.id=dbo.RacuniN.Id" _
                & " WHERE RacuniG.mt=" & cboMT.SelectedValue & " AND dbo.RacuniG.datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'"

            myCommand.ExecuteNonQuery()

            ' Zeroes the RacuniS lines other than Vrsta 9/96 in the range, for the same reason as
            ' the MPR lines above.
            myCommand.CommandText = " UPDATE RacuniS" _
                & " SET RacuniS.NC = 0 " _
                & " where RacuniS.ID in " _
                & " (Select RacuniG.ID from RacuniG " _
                & " where RacuniG.MT = " & cboMT.SelectedValue _
                & " and RacuniG.Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "') and (RacuniS.Vrsta <> 9 and RacuniS.Vrsta <> 96)"

            myCommand.ExecuteNonQuery()

            ' Same rollup as for MPRStavke, applied to RacuniS from RacuniN, including the Vrsta 4
            ' quantity handling.
            myCommand.CommandText = " UPDATE dbo.RacuniS " _
                & "SET NC = CASE WHEN RacuniS.Vrsta <> 4 then isnull(x.NormNC,0) else isnull(x.NormNC/RacuniS.kolicina,0) end " _
                & "from RacuniS " _
                & "inner join " _
                & "(Select RacuniN.ID,RacuniN.BrStavke, CASE WHEN (MAX(artikli.vrsta)<>4 and MAX(artikli.vrsta)<>9 and MAX(artikli.vrsta)<>96 and MAX(artikli.vrsta)<>93) THEN Sum(ISNULL(Normativ,0)*ISNULL(NC,0)) WHEN MAX(artikli.vrsta)=4 then Sum(ISNULL(Normativ,0)*ISNULL(NC,0)*ISNULL(kolicina,0)) END as NormNC from RacuniN LEFT JOIN Artikli ON RacuniN.IDArtikla = Artikli.ID " _
                & "where RacuniN.ID in (Select RacuniG.ID from RacuniG " _
                & "where MT= " & cboMT.SelectedValue _
                & " and Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                & " Group By RacuniG.ID)" _
                & " group by RacuniN.ID,RacuniN.BrStavke)x" _
                & " on RacuniS.ID = x.Id and RacuniS.BrStavke = x.BrStavke"

            myCommand.ExecuteNonQuery()

            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
        Catch ex As Exception
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
            XtraMessageBox.Show(ex.Message, ml_string(3565, "AŽURIRANJE NC - UGO ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        lblStatus.Text = ""
        pbAzuriranje.Visible = False
        pbAzuriranje.Value = 0

    End Sub

    ''' <summary>
    ''' Recalculates the single article in nudIDArtikla, then, unless its Vrsta is 9, 96 or 93, runs
    ''' the ProizvodnjaS, MPRNorm, MPRStavke, RacuniN and RacuniS rollups. No lines are zeroed first,
    ''' so lines whose norm rows no longer match keep their old NC.
    ''' </summary>
    Private Sub AzurirajJedanArtikl()
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Dim mStr As String = "", mImaLck As Boolean = False, mImaInv As Boolean = False
        ' Unlike the other routines, the start date chosen below is not raised back to dtpOd, so a
        ' lock or inventory dated before dtpOd moves the start earlier than the user chose.
        Dim mDatumZadnjegLocka As DateTime, mDatumOdInvRedovna As DateTime, mDatumZaUpdate As DateTime
        Dim mNC As Decimal = 0, mNajvecaNC As Decimal = 0
        Dim tArtikli As DataTable = Nothing, tt As DataTable = Nothing, ttArt As DataTable
        Dim tVrsta As DataTable
        mDatumZaUpdate = dtpOd.Value
        Dim mVrstaArtikla As Integer
        Try
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            lblStatus.Text = ml_string(3566, "Ažuriram NC")
            pbAzuriranje.Visible = True
            Application.DoEvents()
            pbAzuriranje.Value = 0

            ttArt = Nothing
            ttArt = SelectResult("Select RB,LockDatum from Lock where MT=" & cboMT.SelectedValue & " and LockDatum <= '" & Format(dtpDo.Value, "yyyy-MM-dd HH:mm:ss") & "' order by LockDatum DESC", Nothing, True)
            If ttArt.Rows.Count > 0 Then
                mImaLck = True
                mDatumZadnjegLocka = ttArt.Rows(0)("LockDatum")
            End If
            tt = Nothing
            tt = SelectResult(" Select InventuraG.ID, InventuraG.Datum, InventuraS.KolicinaPoslije, InventuraS.NC from InventuraG " _
                & " inner join InventuraS on InventuraG.ID= InventuraS.ID " _
                & " where InventuraG.mt = " & cboMT.SelectedValue _
                & " and InventuraG.zakljuceno=1 and InventuraG.storno=0 " _
                & " and InventuraG.VrstaInventure=1 " _
                & " and InventuraG.DatumZaklj >= '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' " _
                & " and InventuraG.DatumZaklj <= '" & Format(dtpDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " _
                & " order by Datum desc ", Nothing, True)
            If tt.Rows.Count > 0 Then
                mImaInv = True
                mDatumOdInvRedovna = tt.Rows(0)("Datum")
            End If
            If mImaLck = True And mImaInv = True Then
                If mDatumZadnjegLocka >= mDatumOdInvRedovna Then
                    mDatumZaUpdate = mDatumZadnjegLocka
                ElseIf mDatumZadnjegLocka < mDatumOdInvRedovna Then
                    mDatumZaUpdate = mDatumOdInvRedovna
                End If
            ElseIf mImaLck = True And mImaInv = False Then
                mDatumZaUpdate = mDatumZadnjegLocka
            ElseIf mImaLck = False And mImaInv = True Then
                mDatumZaUpdate = mDatumOdInvRedovna
            End If

            lblNazivArtikla.Text = ml_string(3561, "IDArtikla: ") & nudIDArtikla.Value
            Application.DoEvents()
            mVrstaArtikla = 0
            tVrsta = Nothing
            ' The article's Vrsta decides whether the rollups run. If the article is not found,
            ' the type stays 0 and the rollups still run.
            tVrsta = SelectResult("Select Vrsta,Porez,Ambalaza from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            If tVrsta.Rows.Count > 0 Then
                mVrstaArtikla = tVrsta.Rows(0)("Vrsta")
            End If

            ' Only the one article in nudIDArtikla is recalculated, up to 23:59:59 on dtpDo.
            tArtikli = AzurirajNC(cboMT.SelectedValue, Convert.ToInt64(nudIDArtikla.Value), mDatumZaUpdate, CDate(Format(dtpDo.Value, "yyyy-MM-dd 23:59:59")), chkGledajLock.Checked)
            Application.DoEvents()

            If Not mVrstaArtikla = 9 And Not mVrstaArtikla = 96 And Not mVrstaArtikla = 93 Then
                myCommand.CommandText = "update C SET C.NC = isnull(A.SumOfAmount,0) from ProizvodnjaS C Inner Join ( " _
                    & "Select round(Sum(NormativNetto*NC),5) As SumOfAmount,id, BrStavke From ProizvodnjaN where Id in (Select ID from ProizvodnjaG where MT=" & cboMT.SelectedValue _
                    & " and ProizvodnjaG.DatumZaklj between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "') " _
                    & "Group By id,BrStavke) As A " _
                    & "on A.id = C.idGlave and A.BrStavke=C.BrStavke"
                myCommand.ExecuteNonQuery()


                myCommand.CommandText = " UPDATE dbo.MPRNorm " _
                    & "SET NC = isnull(x.NormNC,0) " _
                    & "from MPRNorm " _
                    & "inner join " _
                    & " (Select ProizvodnjaS.IDArtikla, NC as NormNC from ProizvodnjaS " _
                    & " where ProizvodnjaS.IDGlave in (Select ProizvodnjaG.ID from ProizvodnjaG " _
                    & " where MT = " & cboMT.SelectedValue _
                    & " and Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                    & " Group By ProizvodnjaG.ID))x " _
                    & " on MPRNorm.IDSastojka = x.IDArtikla" _
                    & " INNER JOIN dbo.MPRGlava ON mprglava.id=dbo.MPRNorm.Id" _
                    & " WHERE mprglava.mt=" & cboMT.SelectedValue & " AND dbo.MPRGlava.datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'"

                myCommand.ExecuteNonQuery()

                myCommand.CommandText = " UPDATE dbo.MPRStavke " _
                    & "SET NC = CASE WHEN mprstavke.Vrsta <> 4 then isnull(x.NormNC,0) else isnull(x.NormNC/mprstavke.kolicina,0) end " _
                    & "from MPRStavke " _
                    & "inner join " _
                    & "(Select MPRNorm.ID,MPRNorm.BrStavke, CASE WHEN (MAX(artikli.vrsta)<>4 and MAX(artikli.vrsta)<>9 and MAX(artikli.vrsta)<>96 and MAX(artikli.vrsta)<>93) THEN Sum(ISNULL(Normativ,0)*ISNULL(NC,0)) WHEN MAX(artikli.vrsta)=4 then Sum(ISNULL(Normativ,0)*ISNULL(NC,0)*ISNULL(kolicina,0)) END as NormNC from MPRNorm LEFT JOIN Artikli ON MPRNorm.IDArtikla = Artikli.ID " _
                    & "where MPRNorm.ID in (Select MPRGlava.ID from MPRGlava " _
                    & "where MT= " & cboMT.SelectedValue _
                    & " and Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                    & " Group By MPRGlava.ID)" _
                    & " group by MPRNorm.ID,MPRNorm.BrStavke)x" _
                    & " on MPRStavke.ID = x.Id and MPRStavke.BrStavke = x.BrStavke"

                myCommand.ExecuteNonQuery()

                myCommand.CommandText = " UPDATE dbo.RacuniN " _
                    & "SET NC = isnull(x.NormNC,0) " _
                    & "from RacuniN " _
                    & "inner join " _
                    & " (Select ProizvodnjaS.IDArtikla, NC as NormNC from ProizvodnjaS " _
                    & " where ProizvodnjaS.IDGlave in (Select ProizvodnjaG.ID from ProizvodnjaG " _
                    & " where MT = " & cboMT.SelectedValue _
                    & " and Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                    & " Group By ProizvodnjaG.ID))x " _
                    & " on RacuniN.IDSastojka = x.IDArtikla" _
                    & " INNER JOIN dbo.RacuniG ON RacuniG.id=dbo.RacuniN.Id" _
                    & " WHERE RacuniG.mt=" & cboMT.SelectedValue & " AND dbo.RacuniG.datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'"

                myCommand.ExecuteNonQuery()

                myCommand.CommandText = " UPDATE dbo.RacuniS " _
                    & "SET NC = CASE WHEN RacuniS.Vrsta <> 4 then isnull(x.NormNC,0) else isnull(x.NormNC/RacuniS.kolicina,0) end " _
                    & "from RacuniS " _
                    & "inner join " _
                    & "(Select RacuniN.ID,RacuniN.BrStavke, CASE WHEN (MAX(artikli.vrsta)<>4 and MAX(artikli.vrsta)<>9 and MAX(artikli.vrsta)<>96 and MAX(artikli.vrsta)<>93) THEN Sum(ISNULL(Normativ,0)*ISNULL(NC,0)) WHEN MAX(artikli.vrsta)=4 then Sum(ISNULL(Normativ,0)*ISNULL(NC,0)*ISNULL(kolicina,0)) END as NormNC from RacuniN LEFT JOIN Artikli ON RacuniN.IDArtikla = Artikli.ID " _
                    & "where RacuniN.ID in (Select RacuniG.ID from RacuniG " _
                    & "where MT= " & cboMT.SelectedValue _
                    & " and Datum between '" & Format(mDatumZaUpdate, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                    & " Group By RacuniG.ID)" _
                    & " group by RacuniN.ID,RacuniN.BrStavke)x" _
                    & " on RacuniS.ID = x.Id and RacuniS.BrStavke = x.BrStavke"

                myCommand.ExecuteNonQuery()
            End If

            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
        Catch ex As Exception
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
            XtraMessageBox.Show(ex.Message, ml_string(3567, "AŽURIRANJE NC - JEDAN ARTIKL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        lblStatus.Text = ""
        pbAzuriranje.Visible = False
        pbAzuriranje.Value = 0

    End Sub

    ''' <summary>
    ''' Returns the NC and MPC rows of closed, non-cancelled calculations for the article at this
    ''' location, closed strictly before mDatumDo and ordered newest first. It returns Nothing when
    ''' no row matches or the query fails, so callers must test for Nothing before reading Rows(0).
    ''' </summary>
    Private Function ZadnjaKalkulacijaNC(ByVal mt As Integer, ByVal idartikla As Long, ByVal mDatumDo As Date) As DataTable
        ZadnjaKalkulacijaNC = Nothing
        Try
            Dim t As DataTable
            t = SelectResult(" Select KalkulacijeS.NC, KalkulacijeS.MPC " _
            & "From KalkulacijeS inner join KalkulacijeG on KalkulacijeS.ID=KalkulacijeG.ID " _
            & " where KalkulacijeG.DatumZaklj < '" & Format(mDatumDo, "yyyy-MM-dd HH:mm:ss") & "' and " _
            & "KalkulacijeG.Zakljuceno=1  and KalkulacijeG.Storno=0 and " _
            & "KalkulacijeG.MT=" & mt & " and KalkulacijeS.IDArtikla=" & idartikla & " " _
            & "order by KalkulacijeG.DatumZaklj DESC ", Nothing, True)
            If t.Rows.Count = 0 Then t = Nothing
            ZadnjaKalkulacijaNC = t
            t = Nothing
        Catch ex As Exception
            Return ZadnjaKalkulacijaNC
        End Try
    End Function

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies VPCInterna, VPC, Ambalaza, Trosak, PDVID, PDVStopa and PDVKn (stored as PDVIznos)
    ''' from the newest production calculation of each article into the matching production lines.
    ''' </summary>
    Private Sub btnAzurirajVPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzurirajVPC.Click
        If ZBO_Z(CInt(cboMT.SelectedValue)) = Nothing Then
            Call Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        If XtraMessageBox.Show(ml_string(3568, "ŽELITE LI AŽURIRATI VPC U SASTAVNICAMA ?"), ml_string(3569, "AŽURIRANJE VPC"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim mStr As String = ""
        Dim i As Long
        Dim cmd As New SqlCommand("", myConnection)
        Dim tPROIZV As DataTable = Nothing, tPROIZVSTAVKE As DataTable = Nothing
        Dim tLock As DataTable, mDatumZadnjegLocka As DateTime
        Try
            ' The range starts on the day of the latest lock (highest RB) itself, with no extra
            ' day added, or at dtpOd when there is no lock.
            tLock = SelectResult("Select * from Lock where MT=" & cboMT.SelectedValue & " order by RB desc", Nothing, True)
            If tLock.Rows.Count > 0 Then
                mDatumZadnjegLocka = tLock.Rows(0)("LockDatum")
            Else
                mDatumZadnjegLocka = dtpOd.Value
            End If

            GroupBox2.Enabled = False
            GroupBox3.Enabled = False

            lblStatus.Text = ml_string(3570, "Ažuriram VPC u sastavnicama")
            Me.pbAzuriranje.Visible = True
            Application.DoEvents()
            Me.pbAzuriranje.Value = 0
            ' Only lines of closed, non-cancelled productions with VPCInterna=0 are picked, so a
            ' line that has received a non-zero VPCInterna is skipped on later runs.
            tPROIZV = SelectResult("Select * from ProizvodnjaS where IDGlave in ( Select ID from ProizvodnjaG where MT=" _
            & cboMT.SelectedValue & " and Zakljuceno=1 and Storno=0 and DatumZaklj between '" _
            & Format(mDatumZadnjegLocka, "yyyy-MM-dd") & "' and '" _
            & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' ) and VPCInterna=0 order by idglave", Nothing, True)
            Me.pbAzuriranje.Maximum = tPROIZV.Rows.Count
            lblNazivArtikla.Text = ""
            For i = 0 To tPROIZV.Rows.Count - 1
                Me.pbAzuriranje.Value = i
                Application.DoEvents()
                ' The source is the highest-ID closed, non-cancelled KalkulacijeProizvs line for
                ' the article at this location, with no date limit.
                tPROIZVSTAVKE = SelectResult("Select * from KalkulacijeProizvs where ID in ( Select ID from KalkulacijeProizvG where Zakljuceno=1 and Storno=0 and MT=" _
                & cboMT.SelectedValue & " ) and IDArtikla=" _
                & tPROIZV.Rows(CInt(i))("IDArtikla") & " order by ID desc", Nothing, True)
                If tPROIZVSTAVKE.Rows.Count > 0 Then
                    ' The values are turned into text with the current culture, so a decimal comma
                    ' is replaced by a dot for SQL; for example 12,50 becomes 12.50. All lines
                    ' with that IDGlave and IDArtikla are updated together.
                    cmd.CommandText = "Update ProizvodnjaS SET VPCInterna=" _
                        & Replace(tPROIZVSTAVKE.Rows(0)("VPCInterna"), ",", ".") & ", VPC=" _
                        & Replace(tPROIZVSTAVKE.Rows(0)("VPC"), ",", ".") & ", Ambalaza=" _
                        & Replace(tPROIZVSTAVKE.Rows(0)("Ambalaza"), ",", ".") & ", Trosak=" _
                        & Replace(tPROIZVSTAVKE.Rows(0)("Trosak"), ",", ".") & ", PDVID=" _
                        & Replace(tPROIZVSTAVKE.Rows(0)("PDVID"), ",", ".") & ", PDVStopa=" _
                        & Replace(tPROIZVSTAVKE.Rows(0)("PDVStopa"), ",", ".") & ", PDVIznos=" _
                        & Replace(tPROIZVSTAVKE.Rows(0)("PDVKn"), ",", ".") _
                        & " where idglave= " & tPROIZV.Rows(CInt(i))("IDGlave") _
                        & " and IDArtikla=" & tPROIZV.Rows(CInt(i))("IDArtikla")
                    cmd.ExecuteNonQuery()
                End If
            Next i
            XtraMessageBox.Show(ml_string(3571, "AŽURIRANJE VPC U SASTAVNICAMA ZAVRŠENO !"), ml_string(3572, "AŽURIRANJE NC I ZALIHE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
        Catch ex As Exception
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
            XtraMessageBox.Show(ex.Message, ml_string(3573, "AŽURIRANJE VPC U SASTAVNICAMA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        lblStatus.Text = ""
        pbAzuriranje.Visible = False
        pbAzuriranje.Value = 0


    End Sub

    ''' <summary>
    ''' Runs whenever the location changes, including each step of the all-locations loop. It resets
    ''' the start to the day after that location's latest lock (highest RB), or to 1 January of the
    ''' current year. Failures are swallowed and leave dtpOd unchanged.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        Dim tLock As DataTable
        Try
            tLock = SelectResult("Select * from Lock where MT=" & cboMT.SelectedValue & " order by RB desc", Nothing, True)
            If tLock.Rows.Count > 0 Then
                dtpOd.Value = Convert.ToDateTime(tLock.Rows(0)("LockDatum")).AddDays(1)
            Else
                dtpOd.Value = DateSerial(Date.Now.Year, 1, 1)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Checking clears the article selection to ID 0 and locks the EAN field. Unchecking reopens
    ''' the field and focuses it so the user can pick an article.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        If chkSviArtikli.Checked Then
            nudIDArtikla.Value = 0
            txtEAN.Clear()
            lblNaziv.Text = ml_string(420, "SVI ARTIKLI")
            txtEAN.Enabled = False
        Else
            txtEAN.Enabled = True
            txtEAN.Focus()
        End If

    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            lblNaziv.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    ' An exact EAN match, with single quotes doubled for SQL, supplies the article
                    ' ID. Only the first matching row is used.
                    Dim ttEan As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If ttEan.Rows.Count = 0 Then
                        ttEan = Nothing
                        Call Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else

                        nudIDArtikla.Value = ttEan.Rows(0)("IDArtikla")
                        Call PostaviArtikl(nudIDArtikla.Value)
                    End If
                Catch ex As Exception
                    Call Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' An empty EAN opens the article search with the same type filters as are passed
                ' to FindPLU. A returned 0 means nothing was chosen and leaves the selection
                ' empty.
                With frmFindPLU
                    .nud0.Value = 2 'proizvodi
                    .nud1.Value = 9 'trgovacka roba
                    .nud2.Value = 3 'sirovine
                    .nud3.Value = 96 'TROŠKOVNI ARTIKLI
                    .nud4.Value = 999
                    .nud5.Value = 999
                    nudIDArtikla.Value = .FindPLU(2, 9, 3, 0, 96, 999, 999, 0, False, 999, Nothing)
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub
                    Else
                        Call PostaviArtikl(nudIDArtikla.Value)
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the name of the article and fills txtEAN with its EAN marked GlavniEAN, or else its
    ''' first EAN. It reads nudIDArtikla.Value rather than the ID argument; both callers pass that
    ''' same value.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try

            ' A missing article makes Rows(0) throw, which the Catch block reports as a message.
            Dim tArt As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNaziv.Text = tArt.Rows(0)("Naziv")

            Dim mImaGlavni As Boolean = False

            Dim ttEAN As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If ttEAN.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To ttEAN.Rows.Count - 1
                    If ttEAN.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = ttEAN.Rows(i)("EAN")
                        mImaGlavni = True
                        Exit For
                    Else
                        mImaGlavni = False
                    End If
                Next i
                If mImaGlavni = False Then
                    txtEAN.Text = ttEAN.Rows(0)("EAN")
                End If
                ' Sending a Tab moves focus to the next control once an EAN is shown. This happens
                ' only when the article has at least one EAN.
                SendKeys.Send(Chr(9))
            End If
            ttEAN = Nothing
            tArt = Nothing
        Catch ex As Exception
            Call Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub

    Private Sub dtpOd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpOd.Validating
        ' A start date inside a locked period is refused: the message is shown, dtpOd is reset to
        ' the current date and time, and e.Cancel keeps focus on the picker.
        LockPeriod = (PostojiLock(dtpOd.Value, CLng(cboMT.SelectedValue)))
        If LockPeriod = True Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpOd.Value = Date.Now
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Calls the AzurirajNC stored procedure once for the whole range. Unlike the row-by-row paths,
    ''' it passes dtpOd directly instead of the lock/inventory-adjusted start, so any range handling
    ''' is up to the procedure.
    ''' </summary>
    Private Sub AzurirajNCNew()
        Dim spParams(6) As SqlParameter
        Dim myCmd As New SqlCommand("", myConnection)
        myCmd.CommandTimeout = 0
        Dim mStr As String = ""

        Try
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False

            ' The progress bar stays hidden because the procedure reports no per-article progress.
            pbAzuriranje.Visible = False
            pbAzuriranje.Value = 0

            lblStatus.Text = ml_string(3576, "Ažuriram artikle")
            Application.DoEvents()

            spParams(0) = New SqlParameter("@MT", SqlDbType.Int)
            spParams(0).Value = cboMT.SelectedValue

            spParams(1) = New SqlParameter("@dateStart", SqlDbType.DateTime)
            ' The range runs from midnight on dtpOd to 23:59:59 on dtpDo.
            spParams(1).Value = Format(dtpOd.Value, "yyyy-MM-dd 00:00:00")

            spParams(2) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
            spParams(2).Value = Format(dtpDo.Value, "yyyy-MM-dd 23:59:59")

            spParams(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
            ' An article ID of 0 is sent in all-articles mode; otherwise the chosen article's ID
            ' is sent.
            spParams(3).Value = If(chkSviArtikli.Checked, 0, nudIDArtikla.Value)

            spParams(4) = New SqlParameter("@vrstaArtikla", SqlDbType.Int)
            ' The article type is always 100, whatever radio button is selected.
            spParams(4).Value = 100

            spParams(5) = New SqlParameter("@tip_nc", SqlDbType.Int)
            ' The NC type comes from mVrstaNC, and the internal-VPC flag is 1 or 0 from
            ' chkKoristiInternuVPC.
            spParams(5).Value = mVrstaNC

            spParams(6) = New SqlParameter("@VPCInterna", SqlDbType.Int)
            spParams(6).Value = IIf(chkKoristiInternuVPC.Checked = True, 1, 0)

            Dim dt4 As DataTable = Nothing
            dt4 = SelectFromSP("AzurirajNC", spParams, Nothing)
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
            pbAzuriranje.Visible = False
            pbAzuriranje.Value = 0
        Catch ex As Exception
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            lblNazivArtikla.Text = ""
            pbAzuriranje.Visible = False
            pbAzuriranje.Value = 0
            XtraMessageBox.Show(ex.Message, ml_string(3556, "AŽURIRANJE NC"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        lblStatus.Text = ""
        pbAzuriranje.Visible = False
        pbAzuriranje.Value = 0
    End Sub

    ''' <summary>
    ''' Makes each incoming transfer carry the NC of the outgoing transfer it was created from.
    ''' </summary>
    Private Sub btn_msu_po_msi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_msu_po_msi.Click
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5762, "AŽURIRANJE MSU"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim mStr As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        Dim tMedjuskladisnicaG As DataTable = Nothing
        Dim tPrimka As DataTable = Nothing
        Dim tMedjuskladisnicaS As DataTable = Nothing

        pbAzuriranje.Visible = True
        pbAzuriranje.Value = 0
        pbAzuriranje.Maximum = 0
        Application.DoEvents()


        Try

            ' Selects closed, non-cancelled outgoing transfers (Ulaz=0) sent from this location,
            ' dated by Datum between midnight on dtpOd and the end of dtpDo.
            tMedjuskladisnicaG = SelectResult("Select ID from MedjusklG where Otpremno=" & cboMT.SelectedValue & " and Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and Ulaz = 0 and Zakljuceno=1 and Storno=0", Nothing, True)
            If tMedjuskladisnicaG.Rows.Count > 0 Then
                pbAzuriranje.Maximum = tMedjuskladisnicaG.Rows.Count

                Dim i As Integer, j As Integer
                For i = 0 To tMedjuskladisnicaG.Rows.Count - 1
                    pbAzuriranje.Value = i
                    Application.DoEvents()
                    ' The incoming document is the Ulaz=1 header whose IDOrg is the outgoing ID.
                    ' Only the first such header is updated, and transfers without one are
                    ' skipped.
                    tPrimka = SelectResult("Select ID,Dopremno from MedjusklG where Otpremno=" & cboMT.SelectedValue & " and IDOrg=" & tMedjuskladisnicaG.Rows(i)("ID") & " and Ulaz=1", Nothing, True)
                    If tPrimka.Rows.Count > 0 Then
                        tMedjuskladisnicaS = SelectResult("Select * from MedjusklS where IDGlave=" & tMedjuskladisnicaG.Rows(i)("ID") & " order by brstavke", Nothing, True)
                        If tMedjuskladisnicaS.Rows.Count > 0 Then
                            For j = 0 To tMedjuskladisnicaS.Rows.Count - 1
                                mStr = "UPDATE MedjusklS SET NC=" & Replace(tMedjuskladisnicaS.Rows(j)("NC"), ",", ".") & ", UnesenaCijena=" & Replace(tMedjuskladisnicaS.Rows(j)("NC"), ",", ".") & " where IDGlave=" & tPrimka.Rows(0)("ID") & " and IDArtiklaUlaz=" & tMedjuskladisnicaS.Rows(j)("IDArtikla") & " and BrStavke=" & tMedjuskladisnicaS.Rows(j)("BrStavke")
                                myCommand.CommandText = mStr
                                myCommand.ExecuteNonQuery()
                            Next j
                        End If
                    End If
                Next i
            End If

            ' The progress bar is hidden and reset on both the success path and the error path
            ' before the result message appears.
            pbAzuriranje.Visible = False
            pbAzuriranje.Value = 0
            pbAzuriranje.Maximum = 0
            Application.DoEvents()

            XtraMessageBox.Show(ml_string(5763, "AŽURIRANJE MSU USPJEŠNO ZAVRŠENO"), "T", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            pbAzuriranje.Visible = False
            pbAzuriranje.Value = 0
            pbAzuriranje.Maximum = 0
            Application.DoEvents()

            XtraMessageBox.Show(ml_string(5764, "GREŠKA PRI AŽURIRANJU MSU") & vbNewLine & vbNewLine & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
