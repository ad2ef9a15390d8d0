' Lets a user edit a touch register's quick keys one position at a time, reading and writing
' Favoriti rows for the chosen MT, register, layer and Mali value. Load fills the MT combo from
' the saved default, NapuniKase lists that MT's registers, and Postavi shows the keys of the
' current layer. Clicking a row copies it into the edit fields, and Enter in the EAN box picks an
' article. Saving and deleting both go through SpremiTipku. Subclasses change Mali and the two
' permission numbers to reuse the whole screen.
Imports System.Data.SqlClient

''' <summary>
''' Manual editor of the quick keys of the touch register (Favoriti rows with Mali 1) per location,
''' register and layer: each position 0 to 134 holds an article, the text shown on the key and its
''' colour (ARGB), as frmAutoBrzeTipke writes them automatically. frmFavoriti is the same editor on
''' the large favourite buttons (Mali 0). Master data are kept on the main database only.
''' </summary>
Public Class frmBrzeTipke

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
    End Sub

    ''' <summary>1 for the small quick keys, 0 for the favourites.</summary>
    Protected Overridable ReadOnly Property Mali As Integer
        Get
            Return 1
        End Get
    End Property

    ''' <summary>
    ''' Permission number passed to DozvolaOK when the position is still empty. DozvolaPromjena
    ''' below is used when the position is taken, and for deleting.
    ''' </summary>
    Protected Overridable ReadOnly Property DozvolaUnos As Integer
        Get
            Return 45
        End Get
    End Property

    Protected Overridable ReadOnly Property DozvolaPromjena As Integer
        Get
            Return 46
        End Get
    End Property

    Private Sub frmBrzeTipke_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Layers run 1 to 4 and positions 0 to 134, so each layer has 135 keys. Setting
        ' nudLayer.Value here raises ValueChanged before the combos are bound, so Postavi runs,
        ' finds no numeric MT and empties the grid.
        nudLayer.Minimum = 1 : nudLayer.Maximum = 4 : nudLayer.Value = 1
        nudPozicija.Minimum = 0 : nudPozicija.Maximum = 134
        btnBoja.BackColor = Color.LightGray
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The saved default MT, or 0 when none is saved, is applied before NapuniKase reads
        ' SelectedValue.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        NapuniKase()
    End Sub

    Private Sub NapuniKase()
        ' Until an MT is selected, SelectedValue is not a number and the register list is left as
        ' it was.
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        cboKasa.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
        cboKasa.DisplayMember = "NazivBrivovik"
        cboKasa.ValueMember = "BrBrivovik"
        Postavi()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        NapuniKase()
    End Sub

    ''' <summary>
    ''' Shared by the register combo and the layer spinner, so either change lists the keys again.
    ''' </summary>
    Private Sub cboKasa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.SelectionChangeCommitted, nudLayer.ValueChanged
        Postavi()
    End Sub

    ''' <summary>
    ''' Lists the keys of the chosen layer.
    ''' </summary>
    Public Sub Postavi()
        ' With no MT or no register selected, the grid is emptied rather than left showing keys of
        ' an earlier selection.
        If Not IsNumeric(cboMT.SelectedValue) Or Not IsNumeric(cboKasa.SelectedValue) Then
            dgv.DataSource = Nothing
            Exit Sub
        End If
        dgv.DataSource = SelectResult("Select Favoriti.Pozicija, Favoriti.IDArtikla, Artikli.Naziv, Favoriti.Tekst, Favoriti.Boja from Favoriti left join Artikli on Artikli.ID = Favoriti.IDArtikla " & _
                                      " where Favoriti.MT=" & CInt(cboMT.SelectedValue) & " and Favoriti.Kasa=" & CInt(cboKasa.SelectedValue) & " and Favoriti.Mali=" & Mali & " and Favoriti.Layer=" & nudLayer.Value & _
                                      " order by Favoriti.Pozicija", Nothing, True)
        If dgv.Columns.Contains("Boja") Then dgv.Columns("Boja").Visible = False
        For Each r As DataGridViewRow In dgv.Rows
            ' Boja holds a signed ARGB integer that colours the key's Tekst cell. For example,
            ' -16776961 is 0xFF0000FF, opaque blue.
            r.Cells("Tekst").Style.BackColor = Color.FromArgb(r.Cells("Boja").Value)
        Next
        ' No row starts selected, so the edit fields change only when the user clicks a key.
        dgv.CurrentCell = Nothing
    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        With dgv.SelectedRows(0)
            nudPozicija.Value = .Cells("Pozicija").Value
            nudIDArtikla.Value = .Cells("IDArtikla").Value
            ' The left join gives a NULL name when the article no longer exists, and & "" turns it
            ' into an empty string.
            lblNazivArtikla.Text = .Cells("Naziv").Value & ""
            txtTekst.Text = .Cells("Tekst").Value & ""
            btnBoja.BackColor = Color.FromArgb(.Cells("Boja").Value)
        End With
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If txtEAN.Text <> "" Then
            Dim cmd As New SqlCommand("Select IDArtikla from EAN where EAN=@EAN", myConnection)
            cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
            Dim o As Object = cmd.ExecuteScalar()
            ' An unknown EAN or a NULL article id stops here with a message and leaves the chosen
            ' article unchanged.
            If o Is Nothing OrElse IsDBNull(o) Then Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
            nudIDArtikla.Value = o
        Else
            ' An empty box opens the article search instead, and a result of 0 ends the lookup.
            nudIDArtikla.Value = frmFindPLU.FindPLU(0, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            If nudIDArtikla.Value = 0 Then Exit Sub
        End If
        Dim dt As DataTable = SelectResult("Select Naziv, NazivKasa from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
        ' An id not found in Artikli resets the choice to 0, so Save refuses it.
        If dt.Rows.Count = 0 Then nudIDArtikla.Value = 0 : Exit Sub
        lblNazivArtikla.Text = dt.Rows(0)("Naziv")
        ' The key text defaults to NazivKasa and falls back to Naziv when NazivKasa is empty or
        ' NULL.
        txtTekst.Text = IIf(Len(dt.Rows(0)("NazivKasa") & "") = 0, dt.Rows(0)("Naziv"), dt.Rows(0)("NazivKasa"))
        txtTekst.Select()
    End Sub

    Private Sub btnBoja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBoja.Click
        Using dlg As New ColorDialog
            dlg.Color = btnBoja.BackColor
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then btnBoja.BackColor = dlg.Color
        End Using
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If OvaBaza.IsGlavna = False Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub
        If Not IsNumeric(cboMT.SelectedValue) Or Not IsNumeric(cboKasa.SelectedValue) Then Exit Sub
        If nudIDArtikla.Value = 0 Then Poruka(ml_string(3342, "ODABERITE ARTIKL")) : txtEAN.Focus() : Exit Sub
        ' Whether the position is already taken decides which permission DozvolaOK checks.
        Dim postoji As Boolean = SelectResult("Select IDArtikla from Favoriti where MT=" & CInt(cboMT.SelectedValue) & " and Kasa=" & CInt(cboKasa.SelectedValue) & " and Mali=" & Mali & " and Layer=" & nudLayer.Value & " and Pozicija=" & nudPozicija.Value, Nothing, True).Rows.Count > 0
        If DozvolaOK(IIf(postoji, DozvolaPromjena, DozvolaUnos), gUserID, True) = False Then Exit Sub
        Try
            SpremiTipku(CLng(cboMT.SelectedValue), CInt(cboKasa.SelectedValue), Mali, CInt(nudLayer.Value), CInt(nudPozicija.Value), CLng(nudIDArtikla.Value), btnBoja.BackColor.ToArgb, txtTekst.Text)
            Postavi()
            txtEAN.Clear()
            txtTekst.Clear()
            lblNazivArtikla.Text = ""
            nudIDArtikla.Value = 0
            ' Moves to the next position so keys can be entered in sequence. At 134 it stays put.
            If nudPozicija.Value < nudPozicija.Maximum Then nudPozicija.Value += 1
            txtEAN.Select()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3516, "GREŠKA!") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one key (replacing whatever stood at that position), or with mIDArtikla 0 clears it.
    ''' </summary>
    Friend Shared Sub SpremiTipku(ByVal mMT As Long, ByVal mKasa As Integer, ByVal mMali As Integer, ByVal mLayer As Integer, ByVal mPozicija As Integer, ByVal mIDArtikla As Long, ByVal mBoja As Integer, ByVal mTekst As String)
        ' One command and one parameter set serve both statements, and the DELETE ignores the
        ' parameters it does not use. Deleting first makes every write a replacement, so this
        ' method never leaves two rows on one position.
        Dim cmd As New SqlCommand("DELETE from Favoriti where MT=@MT and Kasa=@Kasa and Mali=@Mali and Layer=@Layer and Pozicija=@Pozicija", myConnection)
        cmd.Parameters.AddWithValue("@MT", mMT)
        cmd.Parameters.AddWithValue("@Kasa", mKasa)
        cmd.Parameters.AddWithValue("@Mali", mMali)
        cmd.Parameters.AddWithValue("@Layer", mLayer)
        cmd.Parameters.AddWithValue("@Pozicija", mPozicija)
        cmd.Parameters.AddWithValue("@IDArtikla", mIDArtikla)
        cmd.Parameters.AddWithValue("@Boja", mBoja)
        ' A Nothing text becomes an empty string, and longer texts are cut to 220 characters.
        cmd.Parameters.AddWithValue("@Tekst", Strings.Left(If(mTekst, ""), 220))
        cmd.ExecuteNonQuery()
        ' An article id of 0 turns the call into a plain delete of the position.
        If mIDArtikla = 0 Then Exit Sub
        cmd.CommandText = "INSERT INTO Favoriti (MT,Kasa,Mali,Layer,Pozicija,IDArtikla,Boja,Tekst) VALUES (@MT,@Kasa,@Mali,@Layer,@Pozicija,@IDArtikla,@Boja,@Tekst)"
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click
        If OvaBaza.IsGlavna = False Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub
        If Not IsNumeric(cboMT.SelectedValue) Or Not IsNumeric(cboKasa.SelectedValue) Then Exit Sub
        ' Deleting always needs the change permission, whether or not the position holds a key.
        If DozvolaOK(DozvolaPromjena, gUserID, True) = False Then Exit Sub
        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        SpremiTipku(CLng(cboMT.SelectedValue), CInt(cboKasa.SelectedValue), Mali, CInt(nudLayer.Value), CInt(nudPozicija.Value), 0, 0, "")
        Postavi()
    End Sub

End Class
