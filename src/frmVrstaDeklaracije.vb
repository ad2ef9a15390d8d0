''' <summary>
''' Dialog for picking the declaration type. The choice (1 to 7), the label printer and the two
''' Datamax options persist under "Bratenex"/"OM". VrstaDeklaracije returns the choice, or 0 on
''' cancel.
''' </summary>
Public Class frmVrstaDeklaracije
    ''' <summary>
    ''' Set before the dialog opens and cleared only by Enter or Ispis; any other close cancels.
    ''' </summary>
    Dim mbCancel As Boolean
    ''' <summary>
    ''' Copy of the argument passed to VrstaDeklaracije. Load reads it so that a saved choice of 6
    ''' or 7 is not restored while those buttons are hidden.
    ''' </summary>
    Dim mbLabelPrinter As Boolean

    ''' <summary>
    ''' Sets the cancel flag again so that VrstaDeklaracije returns 0, even if something cleared it
    ''' earlier.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    Private Sub frmVrstaDeklaracije_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps Enter from also reaching the focused control. Hiding a
            ' modal form ends ShowDialog just as closing it does. Enter accepts the current choice
            ' without the SaveSetting calls that Ispis makes, so the stored settings stay as they
            ' were.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Hide()
        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Every choice except 6 unchecks both Datamax boxes before they are saved, so for those
    ''' choices both Emark flags are stored as 0. Choices 6 and 7 also store the printer name typed
    ''' or picked in the combo.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        If rb1.Checked = True Then
            SaveSetting("Bratenex", "OM", "VrstaDeklaracije", CStr(1))
            chkDatamaxMark2.Checked = False
            chkDatamaxMark3.Checked = False
        ElseIf rb2.Checked = True Then
            SaveSetting("Bratenex", "OM", "VrstaDeklaracije", CStr(2))
            chkDatamaxMark2.Checked = False
            chkDatamaxMark3.Checked = False
        ElseIf rb3.Checked = True Then
            SaveSetting("Bratenex", "OM", "VrstaDeklaracije", CStr(3))
            chkDatamaxMark2.Checked = False
            chkDatamaxMark3.Checked = False
        ElseIf rb4.Checked Then
            SaveSetting("Bratenex", "OM", "VrstaDeklaracije", CStr(4))
            chkDatamaxMark2.Checked = False
            chkDatamaxMark3.Checked = False
        ElseIf rb5.Checked Then
            SaveSetting("Bratenex", "OM", "VrstaDeklaracije", CStr(5))
            chkDatamaxMark2.Checked = False
            chkDatamaxMark3.Checked = False
        ElseIf rb6.Checked Then
            SaveSetting("Bratenex", "OM", "VrstaDeklaracije", CStr(6))
            SaveSetting("Bratenex", "OM", "LabelPrinter", cboLabelPrinter.Text)
        ElseIf rb7.Checked Then
            SaveSetting("Bratenex", "OM", "VrstaDeklaracije", CStr(7))
            SaveSetting("Bratenex", "OM", "LabelPrinter", cboLabelPrinter.Text)
            chkDatamaxMark2.Checked = False
            chkDatamaxMark3.Checked = False
        End If

        ' Writes the string 1 or 0, the same values that Load compares against "1" when it
        ' restores the checkbox.
        If chkDatamaxMark2.Checked = True Then
            SaveSetting("Bratenex", "OM", "DatamaxEmark2", CStr(1))
        Else
            SaveSetting("Bratenex", "OM", "DatamaxEmark2", CStr(0))
        End If

        If chkDatamaxMark3.Checked = True Then
            SaveSetting("Bratenex", "OM", "DatamaxEmark3", CStr(1))
        Else
            SaveSetting("Bratenex", "OM", "DatamaxEmark3", CStr(0))
        End If
        mbCancel = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets which buttons and panel are shown, marks the dialog as cancelled, then blocks in
    ''' ShowDialog. After the dialog is closed or hidden, the form's controls still hold their state
    ''' and are read here. For example, accepting with rb3 checked returns 3, while Escape, Odustani
    ''' or the title-bar close returns 0.
    ''' </summary>
    Public Function VrstaDeklaracije(Optional ByVal IspisNaLabelPrinter As Boolean = False) As Integer
        Try
            mbLabelPrinter = IspisNaLabelPrinter
            If Not IspisNaLabelPrinter Then
                rb6.Visible = False
                rb7.Visible = False
                pnlLabelPrinter.Visible = False
            Else
                rb6.Visible = True
                rb7.Visible = True
                pnlLabelPrinter.Visible = True
            End If
            ' Must be set before ShowDialog. Any close path that does not clear it then counts as
            ' a cancel.
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception

        End Try
        ' If no radio button is checked, none of the branches below assign a value, so the
        ' function returns its default of 0.
        If Not mbCancel Then
            If rb1.Checked Then
                VrstaDeklaracije = 1
            ElseIf rb2.Checked Then
                VrstaDeklaracije = 2
            ElseIf rb3.Checked Then
                VrstaDeklaracije = 3
            ElseIf rb4.Checked Then
                VrstaDeklaracije = 4
            ElseIf rb5.Checked Then
                VrstaDeklaracije = 5
            ElseIf rb6.Checked Then
                VrstaDeklaracije = 6
            ElseIf rb7.Checked Then
                VrstaDeklaracije = 7
            End If
            ' Passes the Datamax choice, as it stands on the form when accepted, to fields on
            ' frmIspisCjenika.
            frmIspisCjenika.mDatamaxEmark2 = chkDatamaxMark2.Checked
            frmIspisCjenika.mDatamaxEmark3 = chkDatamaxMark3.Checked
        Else
            VrstaDeklaracije = 0
        End If
        ' Runs after ShowDialog has already returned, so this only closes the form that is no
        ' longer shown.
        Me.Close()
    End Function

    ''' <summary>
    ''' Runs when ShowDialog first displays the form, after VrstaDeklaracije has already set
    ''' mbLabelPrinter and the button visibility. A stored value outside 1 to 7 leaves the radio
    ''' buttons as the designer set them. Checking a button here raises its CheckedChanged handler,
    ''' which sets the panel and checkbox visibility.
    ''' </summary>
    Private Sub frmVrstaDeklaracije_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hidden first; only rb6_CheckedChanged makes them visible again.
        chkDatamaxMark2.Visible = False
        chkDatamaxMark3.Visible = False
        If GetSetting("Bratenex", "OM", "VrstaDeklaracije", "1") = "1" Then
            rb1.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "VrstaDeklaracije", "1") = "2" Then
            rb2.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "VrstaDeklaracije", "1") = "3" Then
            rb3.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "VrstaDeklaracije", "1") = "4" Then
            rb4.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "VrstaDeklaracije", "1") = "5" Then
            rb5.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "VrstaDeklaracije", "1") = "6" Then
            rb6.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "VrstaDeklaracije", "1") = "7" Then
            rb7.Checked = True
        End If
        ' Falls back to choice 1 when label printing is not allowed but the saved choice was 6 or
        ' 7. Checking rb1 then hides the panel through its handler.
        If Not mbLabelPrinter And (rb6.Checked Or rb7.Checked) Then rb1.Checked = True

        ' Restores the checkboxes from stored values. Their CheckedChanged handlers make sure at
        ' most one of the two stays checked.
        If GetSetting("Bratenex", "OM", "DatamaxEmark2", "0") = "1" Then
            chkDatamaxMark2.Checked = True
        Else
            chkDatamaxMark2.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "DatamaxEmark3", "0") = "1" Then
            chkDatamaxMark3.Checked = True
        Else
            chkDatamaxMark3.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The handlers for rb1 to rb5 all hide the printer panel and the Datamax boxes, because only 6
    ''' and 7 use them.
    ''' </summary>
    Private Sub rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        If rb1.Checked Then
            pnlLabelPrinter.Visible = False
            chkDatamaxMark2.Visible = False
            chkDatamaxMark3.Visible = False
        End If
    End Sub

    Private Sub rb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        If rb2.Checked Then
            pnlLabelPrinter.Visible = False
            chkDatamaxMark2.Visible = False
            chkDatamaxMark3.Visible = False
        End If
    End Sub

    Private Sub rb3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb3.CheckedChanged
        If rb3.Checked Then
            pnlLabelPrinter.Visible = False
            chkDatamaxMark2.Visible = False
            chkDatamaxMark3.Visible = False
        End If
    End Sub

    Private Sub rb4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb4.CheckedChanged
        If rb4.Checked Then
            pnlLabelPrinter.Visible = False
            chkDatamaxMark2.Visible = False
            chkDatamaxMark3.Visible = False
        End If
    End Sub

    Private Sub rb5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb5.CheckedChanged
        If rb5.Checked Then
            pnlLabelPrinter.Visible = False
            chkDatamaxMark2.Visible = False
            chkDatamaxMark3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Choice 6 is the only one that shows the Datamax boxes. It also rebuilds the printer list.
    ''' </summary>
    Private Sub rb6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb6.CheckedChanged
        If rb6.Checked Then
            pnlLabelPrinter.Visible = True
            chkDatamaxMark2.Visible = True
            chkDatamaxMark3.Visible = True
            NapuniPrintere()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the combo each time rb6 or rb7 becomes checked: it empties the list, adds each
    ''' installed printer name, then restores the last saved name (empty if none is stored).
    ''' </summary>
    Private Sub NapuniPrintere()
        Try
            cboLabelPrinter.Items.Clear()
        Catch
        End Try
        Dim p As String
        For Each p In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cboLabelPrinter.Items.Add(p)
        Next
        cboLabelPrinter.Text = GetSetting("Bratenex", "OM", "LabelPrinter", "")
    End Sub

    Private Sub frmVrstaDeklaracije_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Load may have shown the panel by checking rb6 or rb7. This hides it again once the form
        ' is on screen if those buttons were hidden by VrstaDeklaracije.
        If rb6.Visible = False Or rb7.Visible = False Then pnlLabelPrinter.Visible = False
    End Sub

    ''' <summary>
    ''' Choice 7 uses the label printer but not the Datamax options, so only the panel is shown.
    ''' </summary>
    Private Sub rb7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb7.CheckedChanged
        If rb7.Checked Then
            pnlLabelPrinter.Visible = True
            chkDatamaxMark2.Visible = False
            chkDatamaxMark3.Visible = False
            NapuniPrintere()
        End If
    End Sub

    Private Sub chkDatamaxMark2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDatamaxMark2.CheckedChanged
        ' Keeps the two Datamax options mutually exclusive. Unchecking the other box raises its
        ' handler, but that handler acts only on a checked box, so the two handlers do not keep
        ' calling each other.
        If chkDatamaxMark2.Checked Then chkDatamaxMark3.Checked = False
    End Sub

    Private Sub chkDatamaxMark3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDatamaxMark3.CheckedChanged
        If chkDatamaxMark3.Checked Then chkDatamaxMark2.Checked = False
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Sets the active DevExpress editor localizer for the whole application, not only for this
        ' form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
