' Handles unlocking a closed return document and saving its packaging lines, both keyed by the
' return ID held in nudIDPov. The unlock handler runs a chain of guards and asks for confirmation
' before calling OtkljucajPovrat, then reloads the form through PrikaziPovrat. The guards check
' the database, the user's permission, the fiscal day, the return's state, later inventories and
' period locks. The packaging handler takes a selection from a picker and looks up prices per
' item. It creates the return header first if the ID is still 0, then rewrites the packaging rows
' inside one transaction.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading

Imports DevExpress.XtraReports.Design
Imports DevExpress.XtraReports.UI

Imports SmartOffice.modGlobals
Imports SmartOffice.modFunkcije
Imports SmartOffice.modRPT
Imports SmartOffice.MLString

Partial Public Class frmPovratnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private LockPeriod As Boolean = False

    ''' <summary>
    ''' Becomes True only in the Shown handler, so it stays False while the form is being built and
    ''' before it first appears.
    ''' </summary>
    Private mFormLoaded As Boolean = False
    Private mPostojiInventura As Boolean = False


    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click

        ' This check sits before the Try, so an exception raised here is not caught by the
        ' handler's generic error message.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Try
            If Not DozvolaOK(269, gUserID) Then Exit Sub
            ' The open-fiscal-day check only runs while the stored setting is "0", which is also
            ' the default when the setting is absent.
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            Dim Kol_rez As Long = 0

            Dim Povrat As DataTable = SelectResult("Select Zakljuceno, Storno, DatumZaklj from PovratG where ID=" & nudIDPov.Value)
            If Povrat.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4940, "POVRAT NE POSTOJI"), ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Povrat.Rows(0).Item("Zakljuceno") = False Then
                XtraMessageBox.Show(ml_string(4942, "NE ZAKLJUČENI POVRAT NE MOŽETE OTKLJUČATI"), ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Povrat.Rows(0).Item("Storno") = True Then
                XtraMessageBox.Show(ml_string(4943, "STORNIRANI POVRAT NE MOŽETE OTKLJUČATI"), ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Counts only closed, non-cancelled inventories of kind 1 for store type 'T' at this
            ' location that were closed at or after the return's closing time, with that time
            ' formatted as a SQL date-time literal.
            Dim Inventure As DataTable = SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='T' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " &
                                                      " and DatumZaklj >= '" & Format(Povrat.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'")
            ' Zero or one matching inventory lets the unlock continue, and two or more stop it.
            If Inventure.Rows.Count > 1 Then
                XtraMessageBox.Show(ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbNewLine & ml_string(4944, "POVRAT JE NEMOGUĆE OTKLJUČATI"), ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Sorted descending, so row 0 holds the newest lock, and only that row is compared
            ' with the return's closing time.
            Dim TrenutniLock As DataTable = SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC")
            If TrenutniLock.Rows.Count > 0 Then
                ' A lock at or after the closing time refuses the unlock, and a lock earlier than
                ' it lets the unlock continue.
                If TrenutniLock.Rows(0).Item("LockDatum") >= Povrat.Rows(0).Item("DatumZaklj") Then
                    XtraMessageBox.Show(ml_string(4945, "POSLOVNI PERIOD U KOJEM SE POVRAT NALAZI JE ZAKLJUČAN") & vbNewLine & ml_string(4944, "POVRAT JE NEMOGUĆE OTKLJUČATI"), ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            End If
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' Success is whatever OtkljucajPovrat returns, and the form is reloaded in either
            ' case.
            If OtkljucajPovrat(nudIDPov.Value) Then
                Poruka(ml_string(4946, "POVRAT USPJEŠNO OTKLJUČAN"))
            Else
                Poruka(ml_string(4947, "POVRAT NIJE USPJEŠNO OTKLJUČAN"))
            End If

            Povrat = Nothing
            Inventure = Nothing
            TrenutniLock = Nothing

            PrikaziPovrat()

        Catch ex As Exception
            ' Any exception in the guards or the unlock ends here with a fixed message, and ex's
            ' details are not shown.
            XtraMessageBox.Show(ml_string(4948, "GREŠKA PRI OTKLJUČAVANJU POVRATA"), ml_string(4949, "DOKUMENT POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub nudNesukladno_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNesukladno.GotFocus
        '=== nudNesukladno_GotFocus ===
        'Funkcija selektira sav tekst u nudNesukladno koje je dobilo Focus, tako da za razliku od 
        'osnovnog ponašanja koje selektira samo vrijednost 0, tu radimo selekciju cijelog broja
        nudNesukladno.Select(0, Len(nudNesukladno.Text))
    End Sub

    Private Sub nudNesukladno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudNesukladno.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Turns Enter into Tab, so pressing Enter moves focus to the next control.
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub nudNesukladno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNesukladno.LostFocus
    End Sub

    Private Sub nudNesukladno_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNesukladno.ValueChanged
    End Sub

    Private Sub dgvPovrat_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPovrat.CellContentClick

    End Sub

    Private Sub chkSlobodniUnosCijene_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSlobodniUnosCijene.CheckedChanged
        ' Without permission 316 the handler returns early and nudNC keeps its current enabled
        ' state.
        If Not DozvolaOK(316, gUserID) Then Exit Sub

        If chkSlobodniUnosCijene.Checked Then
            nudNC.Enabled = True
        Else
            nudNC.Enabled = False
        End If
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        INFOdokumenta("PovratG", nudIDPov.Value)
    End Sub

    Private Sub frmPovratnicaTrg_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        mFormLoaded = True
    End Sub

    'Pocetak ambalaže
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this replaces message localization
        ' for all editors in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub
    Private Sub btn_ambalaza_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ambalaza.Click

        Dim ambalaza As DataTable = frm_odabir_ambalaze.odabir_ambalaze(2, 1, nudIDPov.Value)
        ' Nothing is saved when the picker returns Nothing or while btnZakljuci is disabled.
        If IsNothing(ambalaza) Or btnZakljuci.Enabled = False Then
            Exit Sub
        End If

        poruka_radim(False)
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Dim sql_dodaj As String = ""
        Dim tran As SqlClient.SqlTransaction = Nothing
        Dim cijene As New DataTable
        ' Remembers whether the header is created here, so a failure can reset the ID back to 0.
        Dim novi_povrat As Boolean = (nudIDPov.Value = 0)
        Try
            ' The arrays grow with ReDim Preserve so that index i holds the prices for row i of
            ' ambalaza, and an empty selection leaves one unused element.
            Dim cijena_NC(0) As Decimal
            Dim cijena_MPC(0) As Decimal
            For i = 0 To ambalaza.Rows.Count - 1
                ReDim Preserve cijena_NC(i)
                ReDim Preserve cijena_MPC(i)
                cijene = Daj_trg_cijene(cboMT.SelectedValue, ambalaza.Rows(i)("id"))
                ' Items with no price row from Daj_trg_cijene get 0 for both NC and MPC, and
                ' otherwise the first returned row is used.
                If cijene Is Nothing Then
                    cijena_NC(i) = 0
                    cijena_MPC(i) = 0
                Else
                    cijena_NC(i) = cijene.Rows(0)("NC")
                    cijena_MPC(i) = cijene.Rows(0)("MPC")
                End If
            Next

            If nudIDPov.Value = 0 Then
                ' nudSpremanje is True only while PrikaziBrojDok runs, and nudBroj is read after
                ' that call to build the ID.
                nudSpremanje = True
                PrikaziBrojDok()
                nudSpremanje = False

                Dim Konsignacija As Integer
                If chkKonsignacija.Checked = True Then
                    Konsignacija = 2
                Else
                    Konsignacija = 1
                End If

                Dim MT As String = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                Dim Godina As String = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                Dim Vrsta As String = Konsignacija
                Dim Broj As String = nudBroj.Value.ToString.PadLeft(10, "0")
                ' Joins the padded parts into digits. For example, location 12, a year ending in
                ' 24, kind 1 and number 37 give "000122410000000037", which becomes
                ' 122410000000037.
                Dim sql_id As Int64 = MT & Godina & Vrsta & Broj

                ' IDENTITY_INSERT allows the composed ID to be written explicitly. The date comes
                ' from dtpDatum with the current time of day, and the store type is 'K' for
                ' consignment and 'T' otherwise.
                sql_dodaj = "SET IDENTITY_INSERT PovratG ON; INSERT INTO PovratG (ID, MT, Godina, BrojPovrata, Datum, PartnerID, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno)  VALUES (" & sql_id & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss") & "'," & cboDobavljac.SelectedValue & ",@Napomena,0,0,'" & IIf(chkKonsignacija.Checked, "K", "T") & "',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0); SET IDENTITY_INSERT PovratG OFF"
                ' The ID is set before the inserts run, so the packaging rows below use it, and
                ' the Catch restores 0 on failure.
                nudIDPov.Value = sql_id

                ' The header insert and the packaging rows share this transaction, so they commit
                ' or roll back together.
                tran = myConnection.BeginTransaction
                cmd.Transaction = tran
                cmd.CommandText = sql_dodaj
                cmd.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                cmd.Parameters.AddWithValue("@UserOrg", My.User.Name)
                cmd.ExecuteNonQuery()
                ' Clears the parameters so the later command texts, which use no parameters, run
                ' without them.
                cmd.Parameters.Clear()
            Else
                tran = myConnection.BeginTransaction
                cmd.Transaction = tran
            End If
            ' Deleting the existing type-2 rows first makes the new selection replace the stored
            ' packaging instead of adding to it.
            cmd.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=2 and id_dokumenta=" & nudIDPov.Value
            cmd.ExecuteNonQuery()
            For i = 0 To ambalaza.Rows.Count - 1
                ' Replacing commas turns comma-decimal text into SQL numeric literals, so 1,5
                ' becomes 1.5. vrsta_artikla is always written as 1.
                cmd.CommandText = "Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, vrsta_artikla,ulaz,izlaz,nc,pdv_id,pdv_stopa,mpc) values (2," & nudIDPov.Value & "," & ambalaza.Rows(i)("id") & ",1," & Replace(ambalaza.Rows(i)("ulaz"), ",", ".") & "," & Replace(ambalaza.Rows(i)("izlaz"), ",", ".") & "," & Replace(cijena_NC(i), ",", ".") & "," & Replace(ambalaza.Rows(i)("pdv_id"), ",", ".") & "," & Replace(ambalaza.Rows(i)("pdv_stopa"), ",", ".") & "," & Replace(cijena_MPC(i), ",", ".") & ")"
                cmd.ExecuteNonQuery()
            Next
            cmd.Transaction.Commit()
            poruka_radim(True)
            ' A red button shows that packaging was saved for this return.
            btn_ambalaza.BackColor = Color.Red
        Catch ex As Exception
            poruka_radim(True)
            ' The rollback is wrapped in its own Try because tran is still Nothing when the
            ' failure happens before BeginTransaction, for example during the price lookup.
            Try
                tran.Rollback()
            Catch ex2 As Exception
            End Try
            If novi_povrat Then nudIDPov.Value = 0
            XtraMessageBox.Show(ex.Message, ml_string(4949, "DOKUMENT POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    'Kraj ambalaže
End Class
