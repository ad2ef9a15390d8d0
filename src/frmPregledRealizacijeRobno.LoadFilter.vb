' Sets up the filter controls of a goods-based review form and keeps them in step while the user
' edits them. On load, each lookup combo is filled from its table plus pseudo-rows -1 (all) and,
' for most, 0 (groups). The date range is set to the current month. The cost-centre selection in
' cboMT decides which registers (cboKasa) and operators (cboOperater) are offered and what lblMT
' holds. cboMT_SelectedIndexChanged repeats that dependent refresh whenever the cost centre
' changes, and both paths end by calling Provjera. Most filter handlers empty dgvPregledRobno, so
' results are never left on screen beside filters that no longer match them.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Closes the form; no filter or grid state is saved or reset first.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills every filter combo, sets the date range and visibility, then calls Provjera last, so
    ''' it runs with all combos already bound.
    ''' </summary>
    Private Sub frmPregledRealizacijeRobno_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The pseudo-rows are selected from MT itself, so they exist only if MT has at least one
        ' row, active or not. UNION keeps a single copy of each. Ordering by MT puts -1 first and
        ' 0 second, ahead of real cost centres.
        Dim MT As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT UNION SELECT 0 as MT, 'GRUPE MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        Me.cboMT.DataSource = MT
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' The -1 "all" row comes from Config, and there is no ORDER BY, so row order is whatever
        ' the UNION returns.
        Dim dt As DataTable = modSmartOffice.SelectResult("SELECT ID,Naziv from PoreziPDV  UNION SELECT -1 as ID, 'SVI PDV-ovi' as Naziv from Config", Nothing, True)
        Me.cboPDV.DataSource = dt
        Me.cboPDV.DisplayMember = "Naziv"
        Me.cboPDV.ValueMember = "ID"

        ' The range starts on day 1 of the current month at midnight.
        Me.dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DaysInMonth gives the last day (for example 30 in a 30-day month, 28 or 29 in February),
        ' and the " 23:59:59" text is added to that date before it is assigned.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month)) + " 23:59:59"

        ' Ordering by ID makes -1 (all) the first item and 0 (groups) the second.
        Me.cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli UNION SELECT 0 as ID, 'GRUPE ODJELA' as Naziv from Odjeli order by ID", Nothing, True)
        Me.cboOdjeli.DisplayMember = "Naziv"
        Me.cboOdjeli.ValueMember = "ID"
        ' Because the pseudo-rows are selected from Odjeli, the count is zero only when Odjeli
        ' itself is empty. That is when the user is told to enter departments and the combo is
        ' disabled.
        If cboOdjeli.Items.Count > 0 Then
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True
        Else
            XtraMessageBox.Show(MLString.ml_string(3446, "Unesite odjele!"), MLString.ml_string(2298, "Pregled realizacije robno"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            cboOdjeli.Enabled = False
        End If

        ' Same pattern as departments, but an empty IdentifikatoriGrupe only disables the combo,
        ' without a message.
        Me.cboIdentifikatori.DataSource = SelectResult("Select IDGrupe,NazivGrupe from IdentifikatoriGrupe UNION SELECT -1 as IDGrupe, 'SVI IDENTIFIKATORI' as NazivGrupe from IdentifikatoriGrupe UNION SELECT 0 as IDGrupe, 'GRUPE IDENTIFIKATORA' as NazivGrupe from IdentifikatoriGrupe order by IDGrupe", Nothing, True)
        Me.cboIdentifikatori.DisplayMember = "NazivGrupe"
        Me.cboIdentifikatori.ValueMember = "IDGrupe"
        If cboIdentifikatori.Items.Count > 0 Then
            cboIdentifikatori.SelectedValue = -1
            cboIdentifikatori.Enabled = True
        Else
            cboIdentifikatori.Enabled = False
        End If

        ' Any exception in this block is swallowed, leaving cboKasa as it was.
        Try
            ' With no negative MT codes, the first item after the ORDER BY is -1, so on open this
            ' branch normally runs. Or evaluates both comparisons.
            If cboMT.SelectedValue = -1 Or cboMT.SelectedValue = 0 Then
                Me.cboKasa.DisplayMember = "NazivBrivovik"
                Me.cboKasa.ValueMember = "BrBrivovik"
                ' In this query the "all registers" row has BrBrivovik 0, not -1 as in
                ' cboMT_SelectedIndexChanged. The combo is disabled, so no single register can be
                ' chosen while all or grouped cost centres are selected.
                Me.cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik UNION SELECT 0 as MT, 0 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik order by BrBrivovik", Nothing, True)
                Me.cboKasa.Enabled = False
            Else
                ' CLng forces the selected value to a whole number before it goes into the SQL
                ' text. The -1 (all) and 0 (groups) rows come from Brivovik with the same MT
                ' condition, so they appear only when that cost centre has at least one register.
                Me.cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, -1 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, 0 as BrBrivovik, 'GRUPE NAPLATNIH MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
                Me.cboKasa.DisplayMember = "NazivBrivovik"
                Me.cboKasa.ValueMember = "BrBrivovik"
                Me.cboKasa.Enabled = True
            End If
        Catch ex As Exception
        End Try
        ' Unlike cboMT_SelectedIndexChanged, this block keeps an empty FindMT result as it is and
        ' leaves lblMTNaziv untouched.
        Try
            If cboMT.SelectedValue = -1 Then
                lblMT.Text = "0"
            ElseIf cboMT.SelectedValue = 0 Then
                lblMT.Text = frmFindMT.FindMT(999, 0L)
            Else
                lblMT.Text = cboMT.SelectedValue
            End If
        Catch ex As Exception
        End Try

        ' For a single cost centre, operators are filtered here by the Operateri.MT column.
        ' cboMT_SelectedIndexChanged filters through the MTOper link instead, so the two lists can
        ' differ for the same MT. cboOperater stays enabled in both branches.
        Try
            If cboMT.SelectedValue = -1 Or cboMT.SelectedValue = 0 Then
                Me.cboOperater.DataSource = SelectResult("Select MT, ID, ImeOperatera from Operateri UNION SELECT 0 as MT, -1 as ID, 'SVI DJELATNICI - OPERATORI' as ImeOperatera from Operateri UNION SELECT 0 as MT, 0 as ID, 'GRUPE DJELATNIKA - OPERATORA' as ImeOperatera from Operateri order by ID", Nothing, True)
                Me.cboOperater.DisplayMember = "ImeOperatera"
                Me.cboOperater.ValueMember = "ID"
            Else
                Me.cboOperater.DataSource = SelectResult("Select MT, ID, ImeOperatera from Operateri where MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, -1 as ID, 'SVI DJELATNICI - OPERATORI' as ImeOperatera from Operateri where MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, 0 as ID, 'GRUPE DJELATNIKA - OPERATORA' as ImeOperatera from Operateri where MT=" & CLng(cboMT.SelectedValue) & " order by ID", Nothing, True)
                Me.cboOperater.DisplayMember = "ImeOperatera"
                Me.cboOperater.ValueMember = "ID"
            End If
        Catch ex As Exception
        End Try
        ' Both checkboxes start ticked.
        Me.chkHrana.Checked = True
        Me.chkPice.Checked = True

        ' Each Remove/Add pair moves that page to the end, so after the four pairs the pages sit
        ' in order 1, 2, 3, 4 after any other pages.
        Tab1.TabPages.Remove(TabPage1)
        Tab1.TabPages.Add(TabPage1)
        Tab1.TabPages.Remove(TabPage2)
        Tab1.TabPages.Add(TabPage2)
        Tab1.TabPages.Remove(TabPage3)
        Tab1.TabPages.Add(TabPage3)
        Tab1.TabPages.Remove(TabPage4)
        Tab1.TabPages.Add(TabPage4)

        ' The write-off input and its label are always shown.
        nudUkupnoOtpis.Visible = True
        lblOtpis.Visible = True
        ' mSUSPDV = 0 hides the PDV filter and its label; any other value shows them.
        If mSUSPDV = 0 Then
            lblPDV.Visible = False
            cboPDV.Visible = False
        Else
            lblPDV.Visible = True
            cboPDV.Visible = True
        End If
        Provjera()
        ' Every other grid row gets this fixed background colour.
        dgvPregledRobno.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)
    End Sub

    Private Sub cboMT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.Click
        ' A click clears the results. A selection changed with the keyboard clears them in
        ' cboMT_SelectedIndexChanged.
        dgvPregledRobno.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets typing replace the current entry.
    ''' </summary>
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter is turned into Tab, moving focus to the next control in tab order; the same
        ' pattern is used on the other inputs below.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    ''' <summary>
    ''' Clears the grid first, then rebuilds the register list, the lblMT code and name, and the
    ''' operator list for the new cost centre. It ends with Provjera. Each block swallows its own
    ''' exceptions, so one failure does not stop the later blocks.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        dgvPregledRobno.DataSource = Nothing
        Try
            If cboMT.SelectedValue = -1 Or cboMT.SelectedValue = 0 Then
                ' This 'all registers' row uses BrBrivovik -1, and no groups row is added.
                Me.cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik UNION SELECT 0 as MT, -1 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik order by BrBrivovik", Nothing, True)
                Me.cboKasa.DisplayMember = "NazivBrivovik"
                Me.cboKasa.ValueMember = "BrBrivovik"
                Me.cboKasa.Enabled = False
            Else
                ' Example: choosing MT 5 lists the registers of MT 5 plus the -1 and 0 rows, and
                ' enables the combo. If MT 5 has no registers, the list is empty.
                Me.cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, -1 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, 0 as BrBrivovik, 'GRUPE NAPLATNIH MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
                Me.cboKasa.DisplayMember = "NazivBrivovik"
                Me.cboKasa.ValueMember = "BrBrivovik"
                Me.cboKasa.Enabled = True
            End If
        Catch ex As Exception
        End Try
        Try
            ' For -1, lblMT is "0" and the name shows all cost centres.
            If cboMT.SelectedValue = -1 Then
                lblMT.Text = "0"
                lblMTNaziv.Text = MLString.ml_string(2458, "SVA MJESTA TROŠKA")
            ElseIf cboMT.SelectedValue = 0 Then
                lblMT.Text = frmFindMT.FindMT(999, 0L)
                If lblMT.Text = "" Then lblMT.Text = "0"
                If lblMT.Text = "0" Then lblMTNaziv.Text = MLString.ml_string(2458, "SVA MJESTA TROŠKA") Else lblMTNaziv.Text = cboMT.Text
            Else
                ' Example: selecting MT 5 gives lblMT "5" and that cost centre's NazivMT as
                ' lblMTNaziv.
                lblMT.Text = cboMT.SelectedValue
                lblMTNaziv.Text = cboMT.Text
            End If
        Catch ex As Exception
        End Try
        Try
            If cboMT.SelectedValue = -1 Or cboMT.SelectedValue = 0 Then
                Me.cboOperater.DataSource = SelectResult("Select MT, ID, ImeOperatera from Operateri UNION SELECT 0 as MT, -1 as ID, 'SVI DJELATNICI - OPERATORI' as ImeOperatera from Operateri UNION SELECT 0 as MT, 0 as ID, 'GRUPE DJELATNIKA - OPERATORA' as ImeOperatera from Operateri order by ID", Nothing, True)
                Me.cboOperater.DisplayMember = "ImeOperatera"
                Me.cboOperater.ValueMember = "ID"
            Else
                ' Only operators linked to the cost centre through MTOper are listed. The -1 and 0
                ' rows use the same join, so they appear only when at least one link exists.
                Me.cboOperater.DataSource = SelectResult("Select Operateri.MT, Operateri.ID, Operateri.ImeOperatera from Operateri inner join MTOper on Operateri.ID=MTOper.IDOper where MTOper.MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, -1 as ID, 'SVI DJELATNICI - OPERATORI' as ImeOperatera from Operateri inner join MTOper on Operateri.ID=MTOper.IDOper where MTOper.MT=" & CLng(cboMT.SelectedValue) & " UNION SELECT 0 as MT, 0 as ID, 'GRUPE DJELATNIKA - OPERATORA' as ImeOperatera from Operateri inner join MTOper on Operateri.ID=MTOper.IDOper where MTOper.MT=" & CLng(cboMT.SelectedValue) & " order by ID", Nothing, True)
                Me.cboOperater.DisplayMember = "ImeOperatera"
                Me.cboOperater.ValueMember = "ID"
            End If
        Catch ex As Exception
        End Try
        ' Called after both dependent combos and the labels are refreshed, matching the end of the
        ' Load handler.
        Provjera()
    End Sub

    ''' <summary>
    ''' A click on the register or operator combo drops the current results.
    ''' </summary>
    Private Sub cboKasa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.Click
        dgvPregledRobno.DataSource = Nothing
    End Sub

    Private Sub cboKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.GotFocus
        ' Same select-all-on-focus behaviour as cboMT.
        cboKasa.Select(0, Len(cboKasa.Text))
    End Sub

    Private Sub cboKasa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKasa.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub

    Private Sub cboKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.LostFocus
    End Sub

    Private Sub cboOperater_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperater.Click
        dgvPregledRobno.DataSource = Nothing
    End Sub

    Private Sub cboOperater_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperater.GotFocus
        ' Same select-all-on-focus behaviour as cboMT.
        cboOperater.Select(0, Len(cboOperater.Text))
    End Sub

    Private Sub cboOperater_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOperater.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub

    Private Sub cboOperater_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperater.LostFocus
    End Sub

    ''' <summary>
    ''' Switching between rbSaRep and rbBezRep empties the grid, so it has to be loaded again under
    ''' the new option.
    ''' </summary>
    Private Sub rbSaRep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSaRep.Click
        dgvPregledRobno.DataSource = Nothing

    End Sub

    Private Sub rbSaRep_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSaRep.GotFocus
    End Sub

    Private Sub rbBezRep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBezRep.Click
        dgvPregledRobno.DataSource = Nothing

    End Sub

    Private Sub rbBezRep_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBezRep.GotFocus
    End Sub

    Private Sub rbBezRep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbBezRep.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub rbBezRep_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBezRep.LostFocus
    End Sub

    Private Sub rbSaRep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbSaRep.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub rbSaRep_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSaRep.LostFocus
    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If

    End Sub

    ''' <summary>
    ''' This also fires when the Load handler sets the start date, which only clears an empty grid.
    ''' </summary>
    Private Sub dtpDatumOd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged
        dgvPregledRobno.DataSource = Nothing
    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    ''' <summary>
    ''' A change of the end date also empties the grid.
    ''' </summary>
    Private Sub dtpDatumDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged
        dgvPregledRobno.DataSource = Nothing

    End Sub

    ''' <summary>
    ''' Selecting the whole EAN on focus lets a new code, typed or scanned, overwrite the previous
    ''' one.
    ''' </summary>
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

End Class
