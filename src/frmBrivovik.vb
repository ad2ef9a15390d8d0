''' <summary>
''' Registers of an MT (Brivovik): number, name, POS printers and the receipt header and footer
''' lines. Opened from frmMTBrivovikPPOper for its selected MT (DisableKontrole, Postavi,
''' ShowDialog).
''' </summary>
Public Class frmBrivovik

    ' True while the fields hold a new register; False once a row is loaded from the grid.
    Private mNovi As Boolean = True
    ''' <summary>
    ''' Set to False at the start of Load so that binding cboMT and pre-selecting its MT, which both
    ''' raise SelectedIndexChanged, do not each reload the grid. Once True, every later change of MT
    ''' reloads it through Ucitaj.
    ''' </summary>
    Private mUcitano As Boolean = False

    Private Sub frmBrivovik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmBrivovik_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mUcitano = False
        ' The MT list is ordered by number. The combo shows NazivMT and yields the MT number as
        ' SelectedValue, which Ucitaj, Spremi and btnBrisi_Click convert with CLng.
        cboMT.DataSource = SelectResult("Select MT, NazivMT from MT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The MT selected in the calling screen.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frmMTBrivovikPPOper Then
                ' Only the first selected row of the calling screen's grid counts. With no such
                ' screen open or no row selected, the combo keeps whatever item binding selected.
                If CType(f, frmMTBrivovikPPOper).dgvMT.SelectedRows.Count > 0 Then cboMT.SelectedValue = CType(f, frmMTBrivovikPPOper).dgvMT.SelectedRows(0).Cells("MT").Value
            End If
        Next
        mUcitano = True
        ' Called directly because the handler was still gated while the MT was being set.
        Ucitaj()
    End Sub

    Private Sub frmBrivovik_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The calling screen shows the registers of its MT again.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frmMTBrivovikPPOper Then
                ' Any exception from the refresh is dropped, so closing this window goes on
                ' regardless.
                Try
                    CType(f, frmMTBrivovikPPOper).NapuniBrivovik()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        If mUcitano Then Ucitaj()
    End Sub

    Private Sub Ucitaj()
        ' With no MT selected, the grid keeps its previous rows.
        If cboMT.SelectedValue Is Nothing Then Exit Sub
        ' The grid columns carry the table's column names, which dgv_CellClick reads by name,
        ' including Hea1 to Tra5 for the ten receipt lines.
        dgv.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik, POSPrinterID, POSPrinterID2, Aktivno, Hotel, Hea1, Hea2, Hea3, Hea4, Hea5, Tra1, Tra2, Tra3, Tra4, Tra5 from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
    End Sub

    ''' <summary>
    ''' Empty fields for a new register.
    ''' </summary>
    Public Sub Postavi()
        ' mNovi must be True before OmoguciKontrole runs, because that method reads it to keep
        ' Delete disabled for an unsaved register.
        mNovi = True
        nudBrBrivovik.Value = 0
        txtNazivBrivovik.Clear()
        nudPOSPrinterID.Value = 0
        nudPOSPrinterID2.Value = 0
        chkAktivno.Checked = True
        chkHotel.Checked = False
        For Each t As TextBox In Zaglavlja()
            t.Clear()
        Next
    End Sub

    Private Function Zaglavlja() As TextBox()
        Return New TextBox() {txtHea1, txtHea2, txtHea3, txtHea4, txtHea5, txtTra1, txtTra2, txtTra3, txtTra4, txtTra5}
    End Function

    ''' <summary>
    ''' Locks the fields until New is pressed or a register is picked in the grid.
    ''' </summary>
    Public Sub DisableKontrole()
        OmoguciKontrole(False)
    End Sub

    Private Sub OmoguciKontrole(ByVal b As Boolean)
        nudBrBrivovik.Enabled = b
        txtNazivBrivovik.Enabled = b
        nudPOSPrinterID.Enabled = b
        nudPOSPrinterID2.Enabled = b
        chkAktivno.Enabled = b
        chkHotel.Enabled = b
        For Each t As TextBox In Zaglavlja()
            t.Enabled = b
        Next
        btnSpremi.Enabled = b
        ' Delete is enabled only for an editable register that came from the grid, that is, when
        ' mNovi is False.
        btnBrisi.Enabled = b And Not mNovi
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
        OmoguciKontrole(True)
        ' The next free register number of the MT.
        If cboMT.SelectedValue IsNot Nothing Then
            ' For an MT with no registers, Max returns one row holding NULL, which gives number 1.
            ' With registers 1, 2 and 5 it gives 6.
            Dim dt As DataTable = SelectResult("Select Max(BrBrivovik) from Brivovik where MT=" & CLng(cboMT.SelectedValue), Nothing, True)
            If Not IsDBNull(dt.Rows(0).Item(0)) Then nudBrBrivovik.Value = dt.Rows(0).Item(0) + 1 Else nudBrBrivovik.Value = 1
        End If
        txtNazivBrivovik.Focus()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        ' If a numeric or Boolean cell cannot be converted, the Catch drops the error and
        ' OmoguciKontrole is not reached, so the fields keep their previous enabled state.
        Try
            With dgv.SelectedRows(0)
                ' Set before OmoguciKontrole(True) below, so Delete becomes available for the
                ' loaded register.
                mNovi = False
                nudBrBrivovik.Value = .Cells("BrBrivovik").Value
                ' Concatenating with "" turns a NULL name into an empty string instead of failing.
                txtNazivBrivovik.Text = "" & .Cells("NazivBrivovik").Value
                nudPOSPrinterID.Value = .Cells("POSPrinterID").Value
                nudPOSPrinterID2.Value = .Cells("POSPrinterID2").Value
                chkAktivno.Checked = .Cells("Aktivno").Value
                chkHotel.Checked = .Cells("Hotel").Value
                For Each t As TextBox In Zaglavlja()
                    t.Text = "" & .Cells(t.Name.Substring(3)).Value
                Next
            End With
            OmoguciKontrole(True)
            ' The number is the key of a saved register.
            nudBrBrivovik.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Saving happens only on the main database. Elsewhere the message is shown and nothing is
        ' written.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If Not Spremi() Then Exit Sub
        ' After a successful save the grid is reloaded first. Then the fields are cleared and
        ' locked again until New or a grid row is chosen.
        Ucitaj()
        Postavi()
        DisableKontrole()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Inserts a new register of the chosen MT or updates the loaded one. No MT, number 0, an empty
    ''' name or a number the MT already has is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        If cboMT.SelectedValue Is Nothing Then
            Poruka(ml_string(5194, "ODABERITE MJESTO TROŠKA!"))
            Return False
        End If
        ' The checks run in this order and stop at the first failure: MT, nonzero number,
        ' non-blank name, then, for a new register, a free number.
        If nudBrBrivovik.Value = 0 Then
            Poruka("UPIŠITE BROJ KASE !")
            Return False
        End If
        If Trim(txtNazivBrivovik.Text) = "" Then
            Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
            txtNazivBrivovik.Focus()
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            If mNovi Then
                ' Only an insert needs the duplicate check. For a loaded register the number field
                ' is locked, so an update keeps the MT and number it was loaded with.
                Dim dt As DataTable = SelectResult("Select BrBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " and BrBrivovik=" & CInt(nudBrBrivovik.Value), Nothing, True)
                If dt.Rows.Count > 0 Then
                    Poruka("KASA S TIM BROJEM VEĆ POSTOJI !")
                    Return False
                End If
            End If
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@BrBrivovik", CInt(nudBrBrivovik.Value))
            ' The name is saved trimmed, while the receipt lines are saved exactly as typed.
            vcmd.Parameters.AddWithValue("@NazivBrivovik", Trim(txtNazivBrivovik.Text))
            vcmd.Parameters.AddWithValue("@POSPrinterID", CInt(nudPOSPrinterID.Value))
            vcmd.Parameters.AddWithValue("@POSPrinterID2", CInt(nudPOSPrinterID2.Value))
            vcmd.Parameters.AddWithValue("@Aktivno", chkAktivno.Checked)
            vcmd.Parameters.AddWithValue("@Hotel", chkHotel.Checked)
            For Each t As TextBox In Zaglavlja()
                vcmd.Parameters.AddWithValue("@" & t.Name.Substring(3), t.Text)
            Next
            If mNovi Then
                ' Creator and creation time are written on insert only. The time goes in as text
                ' in the form "yyyy-MM-dd HH:mm:ss".
                vcmd.Parameters.AddWithValue("@UserOrg", "" & gUserName)
                vcmd.Parameters.AddWithValue("@DatumOrg", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                vcmd.CommandText = "INSERT INTO Brivovik (MT, BrBrivovik, NazivBrivovik, POSPrinterID, POSPrinterID2, Aktivno, Hotel, Hea1, Hea2, Hea3, Hea4, Hea5, Tra1, Tra2, Tra3, Tra4, Tra5, UserOrg, DatumOrg, LorrarenStatus) " & _
                                   "VALUES (@MT, @BrBrivovik, @NazivBrivovik, @POSPrinterID, @POSPrinterID2, @Aktivno, @Hotel, @Hea1, @Hea2, @Hea3, @Hea4, @Hea5, @Tra1, @Tra2, @Tra3, @Tra4, @Tra5, @UserOrg, @DatumOrg, 0)"
            Else
                ' The update is keyed on MT and number and leaves UserOrg and DatumOrg unchanged.
                vcmd.CommandText = "UPDATE Brivovik SET NazivBrivovik=@NazivBrivovik, POSPrinterID=@POSPrinterID, POSPrinterID2=@POSPrinterID2, Aktivno=@Aktivno, Hotel=@Hotel, " & _
                                   "Hea1=@Hea1, Hea2=@Hea2, Hea3=@Hea3, Hea4=@Hea4, Hea5=@Hea5, Tra1=@Tra1, Tra2=@Tra2, Tra3=@Tra3, Tra4=@Tra4, Tra5=@Tra5 WHERE MT=@MT and BrBrivovik=@BrBrivovik"
            End If
            vcmd.ExecuteNonQuery()
            ' After an insert, further Spremi calls on the same fields update that row.
            ' btnSpremi_Click resets the fields through Postavi anyway.
            mNovi = False
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Without a loaded register there is nothing to delete.
        If mNovi OrElse cboMT.SelectedValue Is Nothing Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' The number comes from the locked field, so it is still the number of the row clicked
            ' in the grid.
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM Brivovik WHERE MT=@MT and BrBrivovik=@BrBrivovik", myConnection)
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@BrBrivovik", CInt(nudBrBrivovik.Value))
            vcmd.ExecuteNonQuery()
            Ucitaj()
            Postavi()
            DisableKontrole()
            Poruka(ml_string(3824, "PODATAK USPJEŠNO OBRISAN"))
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so the MsgBoxLocalizer assigned here
        ' applies to every DevExpress editor in the program, not only this window.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
