' Quick-entry form for items. On load it enables or hides its editing areas according to the
' current user's permission numbers, the main-database flag and registry settings, and then fills
' its lists and grids. The item list is filtered by the search text box. The option grid and the
' other per-item loaders use the item ID held in nudIDArtikla. Settings are read from the
' "Bratenex"/"OM" registry section, and the auto-PLU flag is read once, when the form is created.
Partial Public Class frmArtikli_BrziUnos
    Inherits DevExpress.XtraEditors.XtraForm


    Dim myVrstaArtikla As Integer = -1

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this changes the localizer for every
        ' DevExpress editor in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Dim Naloadao As Boolean = False
    ''' <summary>
    ''' The stored setting is a string converted to Boolean, so "0" gives False and a nonzero number
    ''' gives True. It is read once per form instance, so a changed setting takes effect only when
    ''' the form is opened again.
    ''' </summary>
    Dim mAutoGenPlu As Boolean = GetSetting("Bratenex", "OM", "AutoGenGastroPlu", "0")

    Private Sub frmArtikli_BrziUnos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The GroupBox14 area can be used only when connected to the main database.
        If Not OvaBaza.IsGlavna Then
            GroupBox14.Enabled = False
        Else
            GroupBox14.Enabled = True
        End If

        If Not DozvolaOK(13, gUserID) Then
            cboOdjel.Enabled = False
            Button2.Enabled = False
        Else
            cboOdjel.Enabled = True
            Button2.Enabled = True
        End If
        ' This block sets the same two controls as the one above and runs after it, so its
        ' permission decides their final state.
        If Not DozvolaOK(15, gUserID) Then
            cboOdjel.Enabled = False
            Button2.Enabled = False
        Else
            cboOdjel.Enabled = True
            Button2.Enabled = True
        End If
        If Not DozvolaOK(23, gUserID) Then
            btnNoviUnos.Enabled = False
        Else
            btnNoviUnos.Enabled = True
        End If
        If Not DozvolaOK(24, gUserID) Then
            btnSpremi.Enabled = False
            Button3.Enabled = False
        Else
            btnSpremi.Enabled = True
            Button3.Enabled = True
        End If
        ' Each group box has two separate permissions: one shows the area and the other allows
        ' editing in it.
        If Not DozvolaOK(25, gUserID) Then
            GroupBox1.Visible = False
        Else
            GroupBox1.Visible = True
        End If
        If Not DozvolaOK(27, gUserID) Then
            GroupBox1.Enabled = False
        Else
            GroupBox1.Enabled = True
        End If
        If Not DozvolaOK(31, gUserID) Then
            GroupBox2.Visible = False
        Else
            GroupBox2.Visible = True
        End If
        If Not DozvolaOK(33, gUserID) Then
            GroupBox2.Enabled = False
        Else
            GroupBox2.Enabled = True
        End If
        If Not DozvolaOK(38, gUserID) Then
            GroupBox3.Visible = False
        Else
            GroupBox3.Visible = True
        End If
        If Not DozvolaOK(40, gUserID) Then
            GroupBox3.Enabled = False
        Else
            GroupBox3.Enabled = True
        End If


        If mAutoGenPlu = True Then
            txtSifra.Visible = False
            lblSifra.Visible = False
        Else
            txtSifra.Visible = True
            lblSifra.Visible = False
        End If


        If GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
            cboPP.Visible = True
            lblPP.Visible = True
        Else
            cboPP.Visible = False
            lblPP.Visible = False
        End If

        Dim dtbKonekcije As DataTable = SelectResult("select * from UdaljeneKonekcije")

        ' The send button appears only when at least one remote connection row exists.
        If dtbKonekcije.Rows.Count = 0 Then
            btnPosalji.Visible = False
        Else
            btnPosalji.Visible = True
        End If

        ' With the default value "0", both the PP selector and the second tax selector are shown.
        ' Any other value hides them.
        If GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
            lblPP.Visible = True
            cboPP.Visible = True
            lblPorez2.Visible = True
            cboPorez2.Visible = True
        Else
            lblPP.Visible = False
            cboPP.Visible = False
            lblPorez2.Visible = False
            cboPorez2.Visible = False
        End If

        ' The item ID passed to the per-item loaders is whatever nudIDArtikla holds at load time.
        ' PuniOpcije stays silent for IDs of 0 or below.
        PuniArtikle(txtInput.Text)
        PuniOdjele()
        PuniPoreze()
        PuniNormativ(nudIDArtikla.Value)
        PuniCijene(nudIDArtikla.Value)
        PuniOpcije(nudIDArtikla.Value)

        PuniJMJ()
    End Sub

    Sub PuniOpcije(ByVal IDArtikla)
        Try
            Dim args(1) As Object
            Dim dtbArtikl As DataTable
            Dim dtbCombo As DataTable = Nothing
            ' Clearing first keeps rows from a previously shown item from piling up.
            dgvOpcije.Rows.Clear()
            dtbArtikl = SelectResult("select Opcija1, Opcija2, Opcija3, Opcija4, Opcija5 from Artikli where id=" & IDArtikla)

            Dim myStr As String = ""


            For i As Integer = 1 To 5
                myStr = "Opcija" & i
                ' Each of the five slots holds an option group ID, and 0 means the slot is empty.
                ' A missing item row or an empty group throws, and the handler keeps only the rows
                ' added so far and shows the error.
                If dtbArtikl.Rows(0)(myStr) <> 0 Then
                    dtbCombo = SelectResult("Select * from OpcijeArtiklaGastro where IDGrupe=" & dtbArtikl.Rows(0)(myStr))
                    args(0) = dtbCombo.Rows(0).Item("IDGrupe")
                    args(1) = ""
                    For y As Integer = 0 To dtbCombo.Rows.Count - 1
                        ' Builds a comma-separated list of the group's option names. For "Mala"
                        ' and "Velika", the first pass adds "Mala" with no comma and the second
                        ' pass gives "Mala,Velika".
                        args(1) = args(1) & IIf(args(1) = "", "", ",") & dtbCombo.Rows(y).Item("NazivOpcije")
                    Next
                    ' Each non-empty slot adds one row, with the group ID in the first cell and
                    ' the joined names in the second.
                    dgvOpcije.Rows.Add(args)
                End If
            Next
        Catch ex As Exception
            ' The form opens with no item (ID -1 or 0), which finds no row; that stays silent.
            If IDArtikla > 0 Then XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    Sub PuniArtikle(ByVal filter As String)
        ' Lists every item except types 2, 9, 22 and 99 whose name contains the search text
        ' anywhere, sorted by name. Single quotes are doubled, so typing Jo's searches for the
        ' literal Jo's.
        dgvArtikli.DataSource = SelectResult("Select ID,Naziv from Artikli where vrsta <> 2 and vrsta <> 9 and vrsta <> 99 and vrsta <> 22 and Naziv like '%" & Replace(txtInput.Text, "'", "''") & "%' order by Naziv")
        ' Leaves no row selected after binding, so no item is picked until the user chooses one.
        dgvArtikli.ClearSelection()
    End Sub


End Class
