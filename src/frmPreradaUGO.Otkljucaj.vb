' Reopens a closed production record and checks the document date typed on this form. The unlock
' button runs a fixed chain of guards, each of which can stop it: allowed database, permission,
' open fiscal day, record exists, Zakljuceno set and Storno clear, at most one matching closed
' inventory, and a latest lock date earlier than DatumZaklj. After a Yes confirmation it calls
' OtkljucajSastavnicu and reloads the record through PostaviProizvodnju. The date's LostFocus
' handler stores the lock and inventory results in the form's flag fields, and Shown sets
' mFormLoaded.
Partial Public Class frmPreradaUGO
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Written only by the dtpDatum LostFocus handler from PostojiLock, so it holds the result for
    ''' the most recent date check.
    ''' </summary>
    Private LockPeriod As Boolean = False
    Private mFormLoaded As Boolean = False
    Private mPostojiInventura As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because the styling call takes the finished form.
        ' Localizer.Active is a shared DevExpress setting, so the new localizer applies to every
        ' DevExpress editor in the process, not just this form.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click
        ' This check sits outside the Try, so an exception thrown here is not handled by the error
        ' message below.
        If SmijeDOK_NaBazi(Me.cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        Try

            ' On a failed permission check this handler exits without showing a message of its
            ' own.
            If DozvolaOK(324, gUserID, True) = False Then
                Exit Sub
            End If

            Dim zadnjiZaposlenikID As Long
            Dim dtSastavnica As DataTable
            Dim dtInventura As DataTable
            Dim dtLock As DataTable

            If ZBO_Z(Me.cboMT.SelectedValue) = Nothing Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            zadnjiZaposlenikID = 0

            'provjeriti status sastavnice
            dtSastavnica = SelectResult("Select Zakljuceno, Storno, DatumZaklj from ProizvodnjaG where ID=" & Me.nudIDProizvodnje.Value, Nothing, True)

            ' An empty result means no ProizvodnjaG row has this ID, so every later Rows(0) access
            ' depends on this guard.
            If dtSastavnica.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5284, "SASTAVNICA NE POSTOJI"), MLString.ml_string(5285, "OTKLJUČAVANJE SASTAVNICE"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            If dtSastavnica.Rows(0)("Zakljuceno") = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5286, "NE ZAKLJUČENU SASTAVNICU NE MOŽETE OTKLJUČATI"), MLString.ml_string(5285, "OTKLJUČAVANJE SASTAVNICE"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            If dtSastavnica.Rows(0)("Storno") = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5287, "STORNIRANU SASTAVNICU NE MOŽETE OTKLJUČATI"), MLString.ml_string(5285, "OTKLJUČAVANJE SASTAVNICE"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            'provjeriti status inventura
            dtInventura = SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & Me.cboMT.SelectedValue & " and VrstaSkladista='U' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " & " and DatumZaklj >= '" & Format(dtSastavnica.Rows(0)("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
            ' Only more than one match blocks the unlock. Zero or one inventory with DatumZaklj on
            ' or after the record's DatumZaklj lets it continue.
            If dtInventura.Rows.Count > 1 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbNewLine & MLString.ml_string(5288, "SASTAVNICU JE NEMOGUĆE OTKLJUČATI"), MLString.ml_string(5285, "OTKLJUČAVANJE SASTAVNICE"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            'provjeriti da li je period zaključan
            dtLock = SelectResult("Select LockDatum from Lock where MT=" & Me.cboMT.SelectedValue & " order by LockDatum DESC", Nothing, True)
            ' Rows are sorted newest first, so row 0 is the latest lock. With no lock rows the
            ' check is skipped. Because the test is >=, a lock date equal to DatumZaklj still
            ' blocks.
            If dtLock.Rows.Count > 0 Then
                If dtLock.Rows(0)("LockDatum") >= dtSastavnica.Rows(0)("DatumZaklj") Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5289, "POSLOVNI PERIOD U KOJEM SE SASTAVNICA NALAZI JE ZAKLJUČAN") & vbNewLine & MLString.ml_string(5288, "SASTAVNICU JE NEMOGUĆE OTKLJUČATI"), MLString.ml_string(5285, "OTKLJUČAVANJE SASTAVNICE"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If

            ' Only an explicit No cancels. Every other guard above has already passed at this
            ' point.
            If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' The outcome is only reported here. The refresh below runs after both success and
            ' failure.
            If OtkljucajSastavnicu(Me.nudIDProizvodnje.Value) = True Then
                Poruka(MLString.ml_string(5290, "SASTAVNICA USPJEŠNO OTKLJUČANA"))
            Else
                Poruka(MLString.ml_string(5291, "SASTAVNICA NIJE USPJEŠNO OTKLJUČANA"))
            End If

            dtSastavnica = Nothing
            dtInventura = Nothing
            dtLock = Nothing

            ' Reloads the record so the form shows its state after the unlock attempt.
            PostaviProizvodnju()

        Catch ex As Exception
            ' Any exception inside the Try ends up here with one generic message, and the
            ' exception details are not shown.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5292, "GREŠKA PRI OTKLJUČAVANJU SASTAVNICE"), MLString.ml_string(5293, "DOKUMENT SASTAVNICE"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        ' Date validation runs only while the closing button is enabled.
        If btnZakljuci.Enabled = False Then Exit Sub
        'da li je datum u zadanoj godini
        If Not (Year(dtpDatum.Value) = Me.nudGodina.Value) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), MLString.ml_string(3332, "NAPOMENA"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End If

        'da li je datum u zaključanom periodu?
        Me.LockPeriod = PostojiLock(Me.dtpDatum.Value, Me.cboMT.SelectedValue)

        If Me.LockPeriod = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3574, "Datum je u zaključanom periodu"), MLString.ml_string(3575, "Provjera zaključanog perioda"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            ' Puts the current date back and returns focus to the picker. The handler exits before
            ' btnUpdateGlave is enabled.
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If

        If SmijeDOK_NaBazi(Me.cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        ' Enabled before the inventory check, so the button stays enabled even if that check then
        ' resets the date.
        btnUpdateGlave.Enabled = True

        ' PostojiInventura is called with storage type "U", the same value the unlock query uses
        ' for VrstaSkladista.
        mPostojiInventura = PostojiInventura(dtpDatum.Value, Me.cboMT.SelectedValue, "U")
        If mPostojiInventura = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), MLString.ml_string(4168, "Provjera da li postoji zaključena inventura"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub frmPreradaUGO_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Set once the form is first displayed. It is false during construction and loading.
        mFormLoaded = True
    End Sub

    Private Sub dgvNormativiProizvodnja_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNormativiProizvodnja.CellContentClick

    End Sub

End Class
