' Prepares a yearly opening stock state for one MT picked from the MT table. On load, the combo is
' filled and preselected from the stored "DefMT" setting, and the year is taken from ZBO_Datum
' only when ZBO_Z finds an open fiscal day. The prepare button runs its checks in a fixed order:
' SmijeDOK_NaBazi, then no Lock row in or after the chosen year, then user confirmation. Only then
' does it call PostojiPocetnoStanje and KreirajPocetnoStanje for code "U", code "T" or both,
' according to the radio buttons.
Imports System.Windows.Forms
Public Class frmPocetnoStanje
    Private Sub frmPocetnoStanje_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Val turns a missing or non-numeric stored setting into 0 instead of throwing.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' Adding 0 forces the setting string into a number before ZBO_Z gets it; when no day is
        ' open the year spinner keeps its designer value.
        If ZBO_Z(0 + GetSetting("Bratenex", "OM", "DefMT", "0")) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
        Else
            Dim d As Date = ZBO_Datum(cboMT.SelectedValue)
            nudGodina.Value = d.Year
        End If
    End Sub

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_GotFocus(sender As Object, e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_KeyDown(sender As Object, e As KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab so the user can move through the fields with the keyboard.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub nudGodina_GotFocus(sender As Object, e As System.EventArgs) Handles nudGodina.GotFocus

    End Sub

    Private Sub nudGodina_KeyDown(sender As Object, e As KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudGodina_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudGodina.ValueChanged

    End Sub

    Private Sub btnPripremi_Click(sender As System.Object, e As System.EventArgs) Handles btnPripremi.Click
        ' This check runs before any database query, so a refused MT never reaches the lock or
        ' opening-state logic.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim dt As DataTable = Nothing
        ' The lower bound is midnight on 1 January of the spinner year, so for year Y any lock
        ' dated at or after 'Y-01-01 00:00:00' blocks creation.
        dt = SelectResult("Select RB,LockDatum from Lock where MT=" & CLng(cboMT.SelectedValue) & " and LockDatum >= '" & Format(DateSerial(System.Convert.ToInt32(nudGodina.Value), 1, 1), "yyyy-MM-dd HH:mm:ss") & "' order by LockDatum DESC", Nothing, True)
        If dt.Rows.Count > 0 Then
            Poruka(ml_string(4814, "ZA ODABRANO MT POSTOJI ZAKLJUČANI PERIOD! NIJE MOGUĆE KREIRATI POČETNO STANJE !!"))
            Exit Sub
        End If

        ' Yes is the default button; only an explicit No cancels.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4815, "OVA PROCEDURA ĆE KREIRATI TRGOVAČKU I/ILI UGOSTITELJSKU INVENTURU TE POČETNO STANJE ZA ") & nudGodina.Value & ml_string(4816, " GODINU.") & vbCrLf & vbCrLf & ml_string(4817, "JESTE LI SIGURNI DA ŽELITE KREIRATI POČETNO STANJE ZA ") & nudGodina.Value & ml_string(4818, " GODINU ?"), ml_string(4819, "KREIRANJE POČETNOG STANJA ZA ") & nudGodina.Value & ml_string(4820, " GODINU"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        ' The False call here and the True call at the end bracket the work; no exit path lies
        ' between them, so both always run once the user has confirmed.
        poruka_radim(False, "", "")
        Application.DoEvents()

        If rbUgo.Checked Then
            If PostojiPocetnoStanje(cboMT.SelectedValue, nudGodina.Value, "U") = False Then
                KreirajPocetnoStanje(cboMT.SelectedValue, nudGodina.Value, "U")
            Else
                Poruka(ml_string(4795, "ZA ODABRANO MT POSTOJI POČETNO STANJE UGOSTITELJSKIH ARTIKALA !!"))
            End If
        ElseIf rbTrg.Checked Then
            If PostojiPocetnoStanje(cboMT.SelectedValue, nudGodina.Value, "T") = False Then
                KreirajPocetnoStanje(cboMT.SelectedValue, nudGodina.Value, "T")
            Else
                Poruka(ml_string(4796, "ZA ODABRANO MT POSTOJI POČETNO STANJE TRGOVAČKIH ARTIKALA !!"))
            End If
        ElseIf rbSve.Checked Then
            ' Both codes are handled independently, so an existing "U" state does not stop the "T"
            ' state from being created. If no radio button is checked, nothing is created.
            If PostojiPocetnoStanje(cboMT.SelectedValue, nudGodina.Value, "U") = False Then
                KreirajPocetnoStanje(cboMT.SelectedValue, nudGodina.Value, "U")
            Else
                Poruka(ml_string(4795, "ZA ODABRANO MT POSTOJI POČETNO STANJE UGOSTITELJSKIH ARTIKALA !!"))
            End If

            If PostojiPocetnoStanje(cboMT.SelectedValue, nudGodina.Value, "T") = False Then
                KreirajPocetnoStanje(cboMT.SelectedValue, nudGodina.Value, "T")
            Else
                Poruka(ml_string(4796, "ZA ODABRANO MT POSTOJI POČETNO STANJE TRGOVAČKIH ARTIKALA !!"))
            End If
        End If

        poruka_radim(True, "", "")
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Localizer.Active is a static DevExpress setting, so MsgBoxLocalizer applies to every
        ' DevExpress message box from here on, not just this form's.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
