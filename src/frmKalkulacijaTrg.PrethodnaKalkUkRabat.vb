' Drives the entry fields of one line on a calculation form. Enter is turned into Tab so the user
' moves through the fields in tab order, and entering a field selects its whole text. Changes to
' rabat percentages or to the summing checkbox rerun UkRabat, which derives the rabat amounts,
' nudTrosak and nudNC. Changes to nudMarzaPosto or nudMarza derive nudPorez and nudMPC from nudNC.
' PrethodnaKalk looks up the latest matching earlier calculation for the same article and shows it
' in the nudZ_ fields, NovaStavka clears the inputs for a new line, and ZadnjaKalk reads the
' highest Broj for the selected MT and year.
Imports DevExpress.XtraReports.UI
Imports ADODB
Imports Infragistics.Win.UltraWinGrid
Imports SmartOffice.modSmartOffice
Imports DevExpress.Utils
Partial Public Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Pressing Enter sends a Tab keystroke to the active window, which moves focus to the next
    ''' control in tab order; every KeyDown handler below works the same way.
    ''' </summary>
    Private Sub nudRabatDodatni1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatDodatni1.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudRabatDodatni1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni1.LostFocus
    End Sub

    ''' <summary>
    ''' Entering the field selects all of its text, from 0 to Len(Text), so typing replaces the
    ''' value instead of adding to it; empty text gives an empty selection.
    ''' </summary>
    Private Sub nudRabatDodatni2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni2.GotFocus
        Me.nudRabatDodatni2.Select(0, Len(Me.nudRabatDodatni2.Text))
    End Sub

    Private Sub nudRabatDodatni2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatDodatni2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudRabatDodatni2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni2.LostFocus
    End Sub

    Private Sub nudRabatDodatni3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni3.GotFocus
        Me.nudRabatDodatni3.Select(0, Len(Me.nudRabatDodatni3.Text))
    End Sub

    Private Sub nudRabatDodatni3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatDodatni3.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudRabatDodatni3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni3.LostFocus
    End Sub

    Private Sub nudRabatDodatni4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni4.GotFocus
        Me.nudRabatDodatni4.Select(0, Len(Me.nudRabatDodatni4.Text))
    End Sub

    Private Sub nudRabatDodatni4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatDodatni4.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudRabatDodatni4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni4.LostFocus
    End Sub

    Private Sub nudRabatDodatni5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni5.GotFocus
        Me.nudRabatDodatni5.Select(0, Len(Me.nudRabatDodatni5.Text))
    End Sub

    Private Sub nudRabatDodatni5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatDodatni5.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudRabatDodatni5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatDodatni5.LostFocus
    End Sub

    Private Sub nudRbtPostoDod2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod2.GotFocus
        Me.nudRbtPostoDod2.Select(0, Len(Me.nudRbtPostoDod2.Text))
    End Sub

    Private Sub nudRbtPostoDod2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRbtPostoDod2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudRbtPostoDod2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod2.LostFocus
    End Sub

    ''' <summary>
    ''' Each change to this percentage reruns UkRabat, which rewrites all six rabat amounts,
    ''' nudRbtUkP, nudRbtUk, nudTrosak and nudNC from the current inputs.
    ''' </summary>
    Private Sub nudRbtPostoDod2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod2.ValueChanged
        UkRabat()
    End Sub

    Private Sub nudRbtPostoDod3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod3.GotFocus
        Me.nudRbtPostoDod3.Select(0, Len(Me.nudRbtPostoDod3.Text))
    End Sub

    Private Sub nudRbtPostoDod3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRbtPostoDod3.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudRbtPostoDod3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod3.LostFocus
    End Sub

    Private Sub nudRbtPostoDod4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod4.GotFocus
        Me.nudRbtPostoDod4.Select(0, Len(Me.nudRbtPostoDod4.Text))
    End Sub

    Private Sub nudRbtPostoDod4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRbtPostoDod4.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudRbtPostoDod4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod4.LostFocus
    End Sub

    Private Sub nudRbtPostoDod5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod5.GotFocus
        Me.nudRbtPostoDod5.Select(0, Len(Me.nudRbtPostoDod5.Text))
    End Sub

    Private Sub nudRbtPostoDod5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRbtPostoDod5.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudRbtPostoDod5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod5.LostFocus
    End Sub

    Private Sub nudNC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNC.GotFocus
        Me.nudNC.Select(0, Len(Me.nudNC.Text))
    End Sub

    Private Sub nudNC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudNC.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudNC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNC.LostFocus
    End Sub

    Private Sub nudMarzaPosto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMarzaPosto.GotFocus
        Me.nudMarzaPosto.Select(0, Len(Me.nudMarzaPosto.Text))
    End Sub

    Private Sub nudMarzaPosto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudMarzaPosto.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudMarzaPosto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMarzaPosto.LostFocus
    End Sub

    ''' <summary>
    ''' Works forward from the percentage: amount, then nudPorez on nudNC plus nudMarza, then nudMPC
    ''' as the sum of four fields. For example, nudNC 100, nudMarzaPosto 20 and nudPDVPosto 25 give
    ''' nudMarza 20, nudPorez (100 + 20) * 25 / 100 = 30 and, with nudAmbalaza 0, nudMPC 150.
    ''' </summary>
    Private Sub nudMarzaPosto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMarzaPosto.ValueChanged

        Try
            ' Assigning nudMarza can in turn run nudMarza_ValueChanged, which derives the
            ' percentage back from the amount. The empty Catch hides any assignment the control
            ' rejects and leaves the remaining fields unchanged.
            Me.nudMarza.Value = (Me.nudNC.Value * Me.nudMarzaPosto.Value) / 100
            Me.nudPorez.Value = ((Me.nudNC.Value + Me.nudMarza.Value) * Me.nudPDVPosto.Value) / 100
            Me.nudMPC.Value = Me.nudNC.Value + Me.nudMarza.Value + Me.nudPorez.Value + Me.nudAmbalaza.Value
        Catch ex As Exception
        End Try

    End Sub

    Private Sub nudMarza_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMarza.GotFocus
        Me.nudMarza.Select(0, Len(Me.nudMarza.Text))
    End Sub

    Private Sub nudMarza_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudMarza.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudMarza_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMarza.LostFocus
    End Sub

    ''' <summary>
    ''' Works backward from the amount: nudMarza 20 on nudNC 80 gives nudMarzaPosto 25, and nudPorez
    ''' and nudMPC are then derived as in nudMarzaPosto_ValueChanged.
    ''' </summary>
    Private Sub nudMarza_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMarza.ValueChanged

        Try
            ' When nudNC is zero this Decimal division throws. The empty Catch swallows it, so
            ' neither nudPorez nor nudMPC is updated.
            Me.nudMarzaPosto.Value = (Me.nudMarza.Value / Me.nudNC.Value) * 100
            Me.nudPorez.Value = ((Me.nudNC.Value + Me.nudMarza.Value) * Me.nudPDVPosto.Value) / 100
            Me.nudMPC.Value = Me.nudNC.Value + Me.nudMarza.Value + Me.nudPorez.Value + Me.nudAmbalaza.Value
        Catch ex As Exception

        End Try

    End Sub

    Private Sub nudPDVPosto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPDVPosto.GotFocus
        Me.nudPDVPosto.Select(0, Len(Me.nudPDVPosto.Text))
    End Sub

    Private Sub nudPDVPosto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPDVPosto.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPDVPosto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPDVPosto.LostFocus
    End Sub

    Private Sub nudPorez_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPorez.GotFocus
        Me.nudPorez.Select(0, Len(Me.nudPorez.Text))
    End Sub

    Private Sub nudPorez_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPorez.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPorez_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPorez.LostFocus
    End Sub

    Private Sub nudAmbalaza_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAmbalaza.GotFocus
        Me.nudAmbalaza.Select(0, Len(Me.nudAmbalaza.Text))
    End Sub

    Private Sub nudAmbalaza_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudAmbalaza.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudAmbalaza_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAmbalaza.LostFocus
    End Sub

    Private Sub dtpVrijediOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpVrijediOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpVrijediOd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVrijediOd.LostFocus
    End Sub

    ''' <summary>
    ''' Every change of the start date copies it into dtpVrijediDo, so a different end date has to
    ''' be set after the start date.
    ''' </summary>
    Private Sub dtpVrijediOd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVrijediOd.ValueChanged
        Me.dtpVrijediDo.Value = Me.dtpVrijediOd.Value
    End Sub

    Private Sub nudRbtPostoDod3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod3.ValueChanged
        UkRabat()
    End Sub

    Private Sub nudRbtPostoDod4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod4.ValueChanged
        UkRabat()
    End Sub

    Private Sub nudRbtPostoDod5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRbtPostoDod5.ValueChanged
        UkRabat()
    End Sub

    ''' <summary>
    ''' The handler is bound to dgvKalkulacija despite its name. It drops the grid's selection
    ''' whenever the grid loses focus.
    ''' </summary>
    Private Sub DataGridView1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKalkulacija.LostFocus
        Me.dgvKalkulacija.ClearSelection()
    End Sub

    ''' <summary>
    ''' Returns the highest Broj in KalkulacijeG for the selected MT and the year in nudGodina.
    ''' While LoadForme is True it exits at once and returns the Long default 0.
    ''' </summary>
    Public Function ZadnjaKalk() As Long

        If LoadForme = True Then Exit Function
        Try
            ' MT and year are concatenated straight into the SQL, so an empty cboMT selection
            ' produces invalid SQL. The exception is swallowed and the result stays 0.
            Dim rst As DataTable = SelectResult("Select Max(Broj) as Br from KalkulacijeG where MT=" & Me.cboMT.SelectedValue & " And Godina = " & Me.nudGodina.Value, Nothing, True)
            ' Max over no matching rows yields NULL, which is mapped to 0 here.
            If IsDBNull(rst.Rows(0).Item("Br")) Then
                ZadnjaKalk = 0
            Else

                ZadnjaKalk = rst.Rows(0).Item("Br")
            End If

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Resets the entry fields for a new line and numbers it one past the rows already in
    ''' dgvKalkulacija. For example, a grid with 3 rows gives nudRB 4.
    ''' </summary>
    Public Sub NovaStavka()
        Try
            Me.lblZDatum.Text = Nothing
            Me.nudRB.Value = Me.dgvKalkulacija.Rows.Count + 1
            Me.txtEAN.Text = Nothing
            Me.lblNazivArtikla.Text = Nothing
            Me.nudIDArtikla.Value = 0
            Me.nudFakturna.Value = 0
            Me.nudRabatOsnovni.Value = 0
            Me.nudRabatDodatni1.Value = 0
            Me.nudRabatDodatni2.Value = 0
            Me.nudRabatDodatni3.Value = 0
            Me.nudRabatDodatni4.Value = 0
            Me.nudRabatDodatni5.Value = 0
            Me.nudRbtPosto.Value = 0
            Me.nudRbtPostoDod1.Value = 0
            ' Setting these percentages to zero can fire their ValueChanged handlers, so UkRabat
            ' may run several times during the reset. It runs on partly cleared inputs, and only
            ' the final state matters.
            Me.nudRbtPostoDod2.Value = 0
            Me.nudRbtPostoDod3.Value = 0
            Me.nudRbtPostoDod4.Value = 0
            Me.nudRbtPostoDod5.Value = 0
            Me.nudNC.Value = 0
            Me.nudMarzaPosto.Value = 0
            ' nudNC is already zero here, so if zeroing nudMarza runs nudMarza_ValueChanged, its
            ' division fails and is swallowed by that handler's Catch.
            Me.nudMarza.Value = 0
            Me.nudAmbalaza.Value = 0
            Me.nudMPC.Value = 0
            Me.nudKolicina.Value = 0
            Me.nudUkupniIznos.Value = 0
            Me.nudTrosak.Value = 0
            ' Clearing the current cell and selection keeps the grid from pointing at an existing
            ' row while a new one is being entered.
            Me.dgvKalkulacija.CurrentCell = Nothing
            Me.dgvKalkulacija.ClearSelection()
            Me.txtEAN.Enabled = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Finds the most recently closed earlier calculation for the article in nudIDArtikla and
    ''' copies its first row into the read-only style nudZ_ fields for comparison. With no match,
    ''' all of those fields are zeroed.
    ''' </summary>
    Public Sub PrethodnaKalk()
        Dim rst As New DataTable
        Dim strSQL As String
        Try
            ' Only KalkulacijeG rows with Zakljuceno=1, Storno=0, the selected MT and VrijediOd on
            ' or before dtpDatum qualify. The date is written as a yyyy-MM-dd HH:mm:ss string
            ' literal, and ordering by RealDatumZaklj DESC puts the newest row first.
            strSQL = " SELECT KalkulacijeG.Datum, KalkulacijeG.Broj, KalkulacijeS.ID, KalkulacijeS.ZadnjaCijena, KalkulacijeS.FakturnaCijena, " & _
                     " KalkulacijeS.RbtZbroj,KalkulacijeS.RbtOsnovni_P, KalkulacijeS.RbtOsnovni_KN, KalkulacijeS.RbtDodatni1_P, KalkulacijeS.RbtDodatni1_KN, KalkulacijeS.RbtDodatni2_P, " & _
                     " KalkulacijeS.RbtDodatni2_KN, KalkulacijeS.RbtDodatni3_P, KalkulacijeS.RbtDodatni3_KN, KalkulacijeS.RbtDodatni4_P, KalkulacijeS.RbtDodatni4_KN, " & _
                     " KalkulacijeS.RbtDodatni5_P, KalkulacijeS.RbtDodatni5_KN, KalkulacijeS.UkupniRabat_P,KalkulacijeS.UkupniRabat_KN, KalkulacijeS.NC, KalkulacijeS.Marza_P, " & _
                     " KalkulacijeS.Marza_KN, KalkulacijeS.PDV_P, " & _
                     " KalkulacijeS.PDV_KN, KalkulacijeS.Ambalaza, KalkulacijeS.MPC, KalkulacijeS.ZavisniTrosak " & _
                     " FROM KalkulacijeG INNER JOIN KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " & _
                     " WHERE KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=0 and KalkulacijeG.VrijediOd <= '" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "' AND KalkulacijeG.MT=" & Me.cboMT.SelectedValue & _
                     " AND KalkulacijeS.IDArtikla=" & Me.nudIDArtikla.Value & _
                     " ORDER BY RealDatumZaklj DESC"

            rst = SelectResult(strSQL, Nothing, True)

            ' With no earlier calculation, the labels are blanked and every nudZ_ field is set to
            ' 0 before exiting, so no values from a previous article remain.
            If rst.Rows.Count = 0 Then
                Me.lblZDatum.Text = ""
                Me.lblZKalk.Text = ""
                Me.nudZ_Fakturna.Value = 0
                Me.nudZ_RabatOsnP.Value = 0
                Me.nudZ_RabatOsn.Value = 0
                Me.nudZ_Rabat1P.Value = 0
                Me.nudZ_Rabat1.Value = 0
                Me.nudZ_Rabat2P.Value = 0
                Me.nudZ_Rabat2.Value = 0
                Me.nudZ_Rabat3P.Value = 0
                Me.nudZ_Rabat3.Value = 0
                Me.nudZ_Rabat4P.Value = 0
                Me.nudZ_Rabat4.Value = 0
                Me.nudZ_Rabat5P.Value = 0
                Me.nudZ_Rabat5.Value = 0
                Me.nudZ_NC.Value = 0
                Me.nudZ_MarzaP.Value = 0
                Me.nudZ_Marza.Value = 0
                Me.nudZ_PDVP.Value = 0
                Me.nudZ_PDV.Value = 0
                Me.nudZ_Ambalaza.Value = 0
                Me.nudZ_MPC.Value = 0
                Me.nudZ_UkRbtP.Value = 0
                Me.nudZ_UkRbt.Value = 0
                Me.nudZ_Trosak.Value = 0
                rst = Nothing
                Exit Sub
            End If
            Me.lblZDatum.Text = Format(rst.Rows(0).Item("Datum"), "dd.MM.yyyy")
            Me.lblZKalk.Text = ml_string(4277, "Kalk: ") & rst.Rows(0).Item("Broj")
            Me.nudZ_Fakturna.Value = rst.Rows(0).Item("FakturnaCijena")
            Me.nudZ_RabatOsnP.Value = rst.Rows(0).Item("RbtOsnovni_P")
            Me.nudZ_RabatOsn.Value = rst.Rows(0).Item("RbtOsnovni_KN")
            Me.nudZ_Rabat1P.Value = rst.Rows(0).Item("RbtDodatni1_P")
            Me.nudZ_Rabat1.Value = rst.Rows(0).Item("RbtDodatni1_KN")
            Me.nudZ_Rabat2P.Value = rst.Rows(0).Item("RbtDodatni2_P")
            Me.nudZ_Rabat2.Value = rst.Rows(0).Item("RbtDodatni2_KN")
            Me.nudZ_Rabat3P.Value = rst.Rows(0).Item("RbtDodatni3_P")
            Me.nudZ_Rabat3.Value = rst.Rows(0).Item("RbtDodatni3_KN")
            Me.nudZ_Rabat4P.Value = rst.Rows(0).Item("RbtDodatni4_P")
            Me.nudZ_Rabat4.Value = rst.Rows(0).Item("RbtDodatni4_KN")
            Me.nudZ_Rabat5P.Value = rst.Rows(0).Item("RbtDodatni5_P")
            Me.nudZ_Rabat5.Value = rst.Rows(0).Item("RbtDodatni5_KN")

            Me.nudZ_NC.Value = rst.Rows(0).Item("NC")
            Me.nudZ_MarzaP.Value = rst.Rows(0).Item("Marza_P")
            Me.nudZ_Marza.Value = rst.Rows(0).Item("Marza_KN")
            Me.nudZ_PDVP.Value = rst.Rows(0).Item("PDV_P")
            Me.nudZ_PDV.Value = rst.Rows(0).Item("PDV_KN")
            Me.nudZ_Ambalaza.Value = rst.Rows(0).Item("Ambalaza")
            Me.nudZ_MPC.Value = rst.Rows(0).Item("MPC")
            Me.nudZ_UkRbtP.Value = rst.Rows(0).Item("UkupniRabat_P")
            Me.nudZ_UkRbt.Value = rst.Rows(0).Item("UkupniRabat_KN")
            Me.nudZ_Trosak.Value = rst.Rows(0).Item("ZavisniTrosak")
            ' Replaces the stored UkupniRabat_P with a value recomputed in the line's own mode,
            ' while nudZ_UkRbt keeps the stored amount. In sum mode (RbtZbroj = 1), 10% and 5%
            ' give 15%.
            If rst.Rows(0).Item("RbtZbroj") = 1 Then
                Me.nudZ_UkRbtP.Value = Me.nudZ_RabatOsnP.Value + Me.nudZ_Rabat1P.Value + Me.nudZ_Rabat2P.Value + _
                        Me.nudZ_Rabat3P.Value + Me.nudZ_Rabat4P.Value + Me.nudZ_Rabat5P.Value
            Else
                ' In compound mode each percentage applies to what remains after the previous
                ' ones. For 10% and 5%: 100 * 0.90 * 0.95 = 85.5 remains, so the total shown is
                ' 14.5%.
                Dim RabatUkP As Decimal = 100
                RabatUkP = RabatUkP * (1 - (Me.nudZ_RabatOsnP.Value / 100)) * (1 - (Me.nudZ_Rabat1P.Value / 100)) * _
                    (1 - (Me.nudZ_Rabat2P.Value / 100)) * (1 - (Me.nudZ_Rabat3P.Value / 100)) * (1 - _
                    (Me.nudZ_Rabat4P.Value / 100)) * (1 - (Me.nudZ_Rabat5P.Value / 100))
                Me.nudZ_UkRbtP.Value = 100 - RabatUkP
            End If

        Catch ex As Exception
            ' Any failure, such as a NULL column assigned to a Value, shows this message. Fields
            ' assigned before the failing line keep their new values, so the display can be
            ' partial.
            Poruka(ml_string(4278, "GREŠKA PRI PRIKAZU ZADNJE KALKULACIJE !"))
        End Try
        rst = Nothing
        strSQL = Nothing
    End Sub

    ''' <summary>
    ''' Derives the six rabat amounts from nudFakturna and the six percentages in the mode chosen by
    ''' chkRbtZbroj, then spreads nudZavisniTroskovi onto this line and sets nudNC. The amounts must
    ''' be computed before the cost step, because the cost share is based on nudRbtUk.
    ''' </summary>
    Public Sub UkRabat()
        Dim RabatUkP As Decimal
        Dim NcKN, RabatK, TrosakK, ZavTr As Decimal
        If Me.chkRbtZbroj.Checked = True Then
            ' Sum mode: each amount is taken from the full nudFakturna, independently of the
            ' others. For example, 200 with 10% and 5% gives 20 and 10, and nudRbtUkP is 15.
            Me.nudRabatOsnovni.Value = Me.nudFakturna.Value * Me.nudRbtPosto.Value / 100
            Me.nudRabatDodatni1.Value = Me.nudFakturna.Value * Me.nudRbtPostoDod1.Value / 100
            Me.nudRabatDodatni2.Value = Me.nudFakturna.Value * Me.nudRbtPostoDod2.Value / 100
            Me.nudRabatDodatni3.Value = Me.nudFakturna.Value * Me.nudRbtPostoDod3.Value / 100
            Me.nudRabatDodatni4.Value = Me.nudFakturna.Value * Me.nudRbtPostoDod4.Value / 100
            Me.nudRabatDodatni5.Value = Me.nudFakturna.Value * Me.nudRbtPostoDod5.Value / 100
            Me.nudRbtUkP.Value = Me.nudRbtPosto.Value + Me.nudRbtPostoDod1.Value + Me.nudRbtPostoDod2.Value + _
                            Me.nudRbtPostoDod3.Value + Me.nudRbtPostoDod4.Value + Me.nudRbtPostoDod5.Value
        Else
            ' Compound mode: RabatUkP holds the percentage of nudFakturna still left after each
            ' step. Each amount is the cumulative rabat so far minus the amounts already assigned,
            ' so it is only the increment of that step.
            RabatUkP = 100
            RabatUkP = RabatUkP * (1 - (Me.nudRbtPosto.Value / 100))
            Me.nudRabatOsnovni.Value = Me.nudFakturna.Value * (100 - RabatUkP) / 100
            RabatUkP = RabatUkP * (1 - (Me.nudRbtPostoDod1.Value / 100))
            ' For example, with nudFakturna 200, 10% leaves 90 and gives nudRabatOsnovni 20. Then
            ' 5% leaves 85.5, the cumulative rabat is 29, and nudRabatDodatni1 is 29 - 20 = 9.
            Me.nudRabatDodatni1.Value = (Me.nudFakturna.Value * (100 - RabatUkP) / 100) - Me.nudRabatOsnovni.Value
            RabatUkP = RabatUkP * (1 - (Me.nudRbtPostoDod2.Value / 100))
            Me.nudRabatDodatni2.Value = (Me.nudFakturna.Value * (100 - RabatUkP) / 100) - Me.nudRabatOsnovni.Value _
                            - Me.nudRabatDodatni1.Value
            RabatUkP = RabatUkP * (1 - (Me.nudRbtPostoDod3.Value / 100))
            Me.nudRabatDodatni3.Value = (Me.nudFakturna.Value * (100 - RabatUkP) / 100) - Me.nudRabatOsnovni.Value _
                            - Me.nudRabatDodatni1.Value - Me.nudRabatDodatni2.Value
            RabatUkP = RabatUkP * (1 - (Me.nudRbtPostoDod4.Value / 100))
            Me.nudRabatDodatni4.Value = (Me.nudFakturna.Value * (100 - RabatUkP) / 100) - Me.nudRabatOsnovni.Value _
                            - Me.nudRabatDodatni1.Value - Me.nudRabatDodatni2.Value - Me.nudRabatDodatni3.Value
            RabatUkP = RabatUkP * (1 - (Me.nudRbtPostoDod5.Value / 100))
            Me.nudRabatDodatni5.Value = (Me.nudFakturna.Value * (100 - RabatUkP) / 100) - Me.nudRabatOsnovni.Value _
                            - Me.nudRabatDodatni1.Value - Me.nudRabatDodatni2.Value - Me.nudRabatDodatni3.Value _
                            - Me.nudRabatDodatni4.Value
            Me.nudRbtUkP.Value = 100 - RabatUkP
            Me.nudRbtUk.Value = Me.nudFakturna.Value * (100 - RabatUkP) / 100
        End If
        ' In both modes the total amount is the sum of the six amounts, which overwrites the value
        ' set in the compound branch. For the 200 example this gives 29 in compound mode and 30 in
        ' sum mode.
        Me.nudRbtUk.Value = Me.nudRabatOsnovni.Value + Me.nudRabatDodatni1.Value + Me.nudRabatDodatni2.Value + _
                    Me.nudRabatDodatni3.Value + Me.nudRabatDodatni4.Value + Me.nudRabatDodatni5.Value

        '----------------ZAVISNI TROSKOVI--------------------------------------
        RabatK = 0
        TrosakK = 0
        NcKN = 0
        ZavTr = 0
        RabatK = Me.nudIznosRacuna.Value
        ZavTr = Me.nudZavisniTroskovi.Value
        ' Gives this line the share of nudZavisniTroskovi that its net value (nudFakturna -
        ' nudRbtUk) is of nudIznosRacuna. For example, 50 * 171 / 1000 = 8.55. A zero
        ' nudIznosRacuna divides by 1 instead, which avoids the error but charges 50 * net.
        TrosakK = ZavTr * (Me.nudFakturna.Value - Me.nudRbtUk.Value) / IIf(RabatK = 0, 1, RabatK)
        Me.nudTrosak.Value = TrosakK
        ' nudNC is nudFakturna minus all six rabat amounts plus the cost share, which equals
        ' nudFakturna - nudRbtUk + nudTrosak. For example, 200 - 29 + 8.55 = 179.55.
        NcKN = Me.nudFakturna.Value - Me.nudRabatOsnovni.Value - Me.nudRabatDodatni1.Value - Me.nudRabatDodatni2.Value - Me.nudRabatDodatni3.Value - Me.nudRabatDodatni4.Value - Me.nudRabatDodatni5.Value + TrosakK
        Me.nudNC.Value = NcKN
        '---------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Switching between sum and compound mode immediately recomputes every amount and nudNC from
    ''' the unchanged percentages.
    ''' </summary>
    Private Sub chkRbtZbroj_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRbtZbroj.CheckedChanged
        UkRabat()
    End Sub

End Class
