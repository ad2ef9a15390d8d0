' Edits the component rows of one menu article at a time. The left grid lists each menu that
' already has components, and the right grid shows the components of the menu held in xIdMenu. A
' grid click or an EAN sets xIdMenu and xIdArtikla. btnSpremi_Click then checks the database, the
' selection, Min against Max and the user's right before passing the values to SpremiSastojak.
' After every successful save both grids are reloaded and the component entry is reset for the
' next one.
Imports System.Data.SqlClient

''' <summary>
''' Editor of the menus (MenuDesigner: the components of a menu article, each with its quantity,
''' option group and the group's minimum and maximum). The twin frmMenuDesignerPriprema keeps the
''' same per location, register and date. A menu is picked by EAN or from the list (articles of
''' Vrsta 4); Enter on the quantity saves the component and a quantity of 0 removes it. Master data
''' are kept on the main database only. The receipts' menu rows (MPRMenu) are made from here by
''' frmGeneriranjeMprMenu.
''' </summary>
Public Class frmMenuDesigner

    ''' <summary>
    ''' Menu whose components are shown and edited. 0 means none is chosen, and btnSpremi_Click
    ''' refuses to save while it is 0.
    ''' </summary>
    Dim xIdMenu As Long = 0
    ''' <summary>
    ''' Component being edited, set by a grid click or by EAN. It is reset to 0 after every
    ''' successful save.
    ''' </summary>
    Dim xIdArtikla As Long = 0

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmMenuDesigner_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmMenuDesigner_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The combo's index is stored as Grupa, so entry 0 ("Grupa opcija 1") is the
        ' plain-component group that SpremiSastojak forces to Min = Max = 1.
        For i As Integer = 1 To 10
            cboGrupaOpcije.Items.Add("Grupa opcija " & i)
        Next
        cboGrupaOpcije.SelectedIndex = 0
        nudKolicina.Value = 1
        nudMin.Value = 1
        nudMax.Value = 1
        PuniMenuArtikle()
    End Sub

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub PuniMenuArtikle()
        ' Grouping by IDMenu lists each menu once however many components it has, and max(a.Naziv)
        ' only supplies its name. The left join keeps a menu whose article row is missing, shown
        ' with an empty name.
        dgvMenuArtikli.DataSource = SelectResult("select md.IDMenu, max(a.Naziv) NazivArtikla from MenuDesigner md left join Artikli a on md.IDMenu=a.ID group by md.IDMenu order by max(a.Naziv)", Nothing, True)
    End Sub

    Private Sub PuniMenuSastojke()
        ' Ordered by group and then by name, so the components of one option group sit together.
        dgvMenu.DataSource = SelectResult("select md.IDArtikla, a.Naziv NazivArtikla, md.Kolicina, md.Grupa, md.NazivGrupe, md.Min, md.Max from MenuDesigner md left join Artikli a on md.IDArtikla=a.ID " & _
                                          " where md.IDMenu=" & xIdMenu & " order by md.Grupa, a.Naziv", Nothing, True)
        ' Clearing the current cell leaves no row selected, so a component must be clicked before
        ' it is loaded into the editor.
        dgvMenu.CurrentCell = Nothing
    End Sub

    Private Sub dgvMenuArtikli_Click(sender As Object, e As System.EventArgs) Handles dgvMenuArtikli.Click
        If dgvMenuArtikli.SelectedRows.Count = 0 Then Exit Sub
        xIdMenu = dgvMenuArtikli.SelectedRows(0).Cells("IDMenu").Value
        lblNazivArtiklaMenu.Text = dgvMenuArtikli.SelectedRows(0).Cells("NazivArtikla").Value & ""
        PuniMenuSastojke()
    End Sub

    Private Sub dgvMenu_Click(sender As Object, e As System.EventArgs) Handles dgvMenu.Click
        If dgvMenu.SelectedRows.Count = 0 Then Exit Sub
        With dgvMenu.SelectedRows(0)
            xIdArtikla = .Cells("IDArtikla").Value
            lblNazivArtikla.Text = .Cells("NazivArtikla").Value & ""
            nudKolicina.Value = .Cells("Kolicina").Value
            ' The stored Grupa is used directly as the index, which works because it was saved
            ' from this same combo's index (0 to 9).
            cboGrupaOpcije.SelectedIndex = .Cells("Grupa").Value
            nudMin.Value = .Cells("Min").Value
            nudMax.Value = .Cells("Max").Value
        End With
    End Sub

    ''' <summary>
    ''' An article found by EAN, or chosen in the article search when the box is empty (menus are
    ''' Vrsta 4, components any kind).
    ''' </summary>
    Private Function NadjiArtikl(ByVal txt As TextBox, ByVal mVrsta As Integer) As Long
        ' A typed EAN is looked up in the EAN table. An empty box opens the article search
        ' instead, so Enter on an empty field is the way to browse.
        If txt.Text <> "" Then
            Dim cmd As New SqlCommand("Select IDArtikla from EAN where EAN=@EAN", myConnection)
            cmd.Parameters.AddWithValue("@EAN", txt.Text)
            Dim o As Object = cmd.ExecuteScalar()
            ' An unknown EAN returns 0, which every caller treats as no selection.
            If o Is Nothing OrElse IsDBNull(o) Then Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Return 0
            Return CLng(o)
        End If
        Return frmFindPLU.FindPLU(mVrsta, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
    End Function

    Private Sub txtEANMenu_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtEANMenu.KeyDown
        If e.KeyCode <> Keys.Return Then Exit Sub
        Dim id As Long = NadjiArtikl(txtEANMenu, 4)
        If id = 0 Then Exit Sub
        Dim dt As DataTable = SelectResult("Select Naziv, Vrsta from Artikli where ID=" & id, Nothing, True)
        If dt.Rows.Count = 0 Then Exit Sub
        ' The EAN lookup accepts any article, so this Vrsta check is what keeps non-menu articles
        ' out of xIdMenu.
        If dt.Rows(0)("Vrsta") <> 4 Then
            XtraMessageBox.Show("ARTIKL NIJE MENU !", "KRIVI UNOS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        xIdMenu = id
        lblNazivArtiklaMenu.Text = dt.Rows(0)("Naziv")
        PuniMenuSastojke()
        ' Focus moves to the component EAN, giving the flow: menu EAN, Enter, component EAN,
        ' Enter, quantity, Enter.
        txtEAN.Select()
    End Sub

    Private Sub txtEAN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Return Then Exit Sub
        xIdArtikla = NadjiArtikl(txtEAN, 0)
        If xIdArtikla = 0 Then Exit Sub
        Dim dt As DataTable = SelectResult("Select Naziv from Artikli where ID=" & xIdArtikla, Nothing, True)
        ' An EAN that points to a missing article resets xIdArtikla, so a later save is refused.
        If dt.Rows.Count = 0 Then xIdArtikla = 0 : Exit Sub
        lblNazivArtikla.Text = dt.Rows(0)("Naziv")
        nudKolicina.Select()
    End Sub

    Private Sub nudKolicina_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then btnSpremi_Click(sender, e)
    End Sub

    Private Sub btnBrisi_Click(sender As System.Object, e As System.EventArgs) Handles btnBrisi.Click
        ' Deleting is a save with quantity 0, so it passes the same checks and takes
        ' SpremiSastojak's delete-only path.
        nudKolicina.Value = 0
        btnSpremi_Click(sender, e)
    End Sub

    Private Sub btnSpremi_Click(sender As System.Object, e As System.EventArgs) Handles btnSpremi.Click
        If modSmartOffice.OvaBaza.IsGlavna = False Then
            Poruka("MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")
            Exit Sub
        End If
        ' Because xIdArtikla is 0 after each save, a new component must be picked before saving
        ' again.
        If xIdMenu = 0 Or xIdArtikla = 0 Then Poruka(ml_string(3342, "ODABERITE ARTIKL")) : Exit Sub
        ' This check also runs for group 0, whose Min and Max are replaced with 1 anyway.
        If nudMin.Value > nudMax.Value Then
            XtraMessageBox.Show("MINIMALNA KOLIČINA NE MOŽE BITI VEĆA OD MAKSIMALNE", "KRIVI UNOS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            nudMin.Focus()
            Exit Sub
        End If
        ' Whether the pair already exists decides the right. Right 52 covers changing or removing
        ' a component, and right 51 covers adding a new one. Quantity 0 on a pair that does not
        ' exist also asks for 52.
        Dim postoji As Boolean = SelectResult("Select IDArtikla from MenuDesigner where IDMenu=" & xIdMenu & " and IDArtikla=" & xIdArtikla, Nothing, True).Rows.Count > 0
        If nudKolicina.Value = 0 Or postoji Then
            If Not DozvolaOK(52, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(51, gUserID, True) Then Exit Sub
        End If
        Try
            ' cboGrupaOpcije.Text is saved as NazivGrupe, so index n is stored with the name
            ' "Grupa opcija n+1".
            SpremiSastojak(xIdMenu, xIdArtikla, nudKolicina.Value, cboGrupaOpcije.SelectedIndex, cboGrupaOpcije.Text, nudMin.Value, nudMax.Value)
            PuniMenuArtikle()
            PuniMenuSastojke()
            xIdArtikla = 0 : nudKolicina.Value = 1
            lblNazivArtikla.Text = ""
            txtEAN.Clear()
            txtEAN.Select()
        Catch ex As Exception
            XtraMessageBox.Show("Greška !" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes (or with quantity 0 removes) one component. As in the twin, the first group is a
    ''' plain component (Min = Max = 1) and the Min/Max typed apply to every component of the group.
    ''' </summary>
    Friend Shared Sub SpremiSastojak(ByVal mIDMenu As Long, ByVal mIDArtikla As Long, ByVal mKolicina As Decimal, ByVal mGrupa As Integer, ByVal mNazivGrupe As String, ByVal mMin As Integer, ByVal mMax As Integer)
        ' One command carries every parameter through both statements, so all of them are added
        ' before any CommandText is set.
        Dim cmd As New SqlCommand("", myConnection)
        cmd.Parameters.AddWithValue("@IDMenu", mIDMenu)
        cmd.Parameters.AddWithValue("@IDArtikla", mIDArtikla)
        cmd.Parameters.AddWithValue("@Kolicina", mKolicina)
        cmd.Parameters.AddWithValue("@Grupa", mGrupa)
        cmd.Parameters.AddWithValue("@NazivGrupe", If(mNazivGrupe, ""))
        ' For group 0, Min and Max are stored as 1 whatever was typed. For example, group 2 with
        ' Min 1 and Max 3 stores 1 and 3.
        cmd.Parameters.AddWithValue("@Min", IIf(mGrupa = 0, 1, mMin))
        cmd.Parameters.AddWithValue("@Max", IIf(mGrupa = 0, 1, mMax))
        ' Deleting first makes the save a replace. An existing pair is rewritten, a new one is
        ' only inserted, and quantity 0 stops after the delete.
        cmd.CommandText = "DELETE FROM MenuDesigner WHERE IDMenu=@IDMenu and IDArtikla=@IDArtikla"
        cmd.ExecuteNonQuery()
        If mKolicina = 0 Then Exit Sub
        cmd.CommandText = "INSERT INTO MenuDesigner (IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe, Min, Max) VALUES (@IDMenu, @IDArtikla, @Kolicina, @Grupa, @NazivGrupe, @Min, @Max); " & _
                          "UPDATE MenuDesigner SET Min=@Min, Max=@Max WHERE IDMenu=@IDMenu and Grupa=@Grupa"
        cmd.ExecuteNonQuery()
    End Sub

End Class
