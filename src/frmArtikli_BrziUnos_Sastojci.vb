' Binds the unit, department and tax combos, lists articles of Vrsta 2 filtered by name, and opens
' in new-article mode. nudIDArtikla holds the article being edited, and 0 means a new one: a click
' in the grid loads a row into the fields, and btnNovi_Click resets it. btnSpremi_Click checks the
' database, the permission, the required fields and that the code is unique, then calls
' SpremiSastojak and copies the result to the other databases. Every query runs on the shared
' myConnection, which must already be open.
Imports System.Data.SqlClient

''' <summary>
''' Quick entry of ingredient articles (Artikli.Vrsta 2, kept in the bars' balancing as the article
''' form does for ingredients), the counterpart of frmArtikli_BrziUnos, which lists every other
''' kind. Name, code (main EAN), unit, department and tax; a new department is made in frmOdjeli
''' opened with Tag BRZI_UNOS_SASTOJCI, which rebinds cboOdjel here. Master data are kept on the
''' main database and copied to the other databases through KopirajMaticnePodatkeUDrugeBaze.
''' </summary>
Public Class frmArtikli_BrziUnos_Sastojci

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
    End Sub

    Private Sub frmArtikli_BrziUnos_Sastojci_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cboJMJ.DataSource = SelectResult("Select * from JMJ", Nothing, True)
        cboJMJ.DisplayMember = "NazivJMJ"
        cboJMJ.ValueMember = "IDJMJ"
        cboOdjel.DataSource = SelectResult("Select * from Odjeli order by Naziv", Nothing, True)
        cboOdjel.DisplayMember = "Naziv"
        cboOdjel.ValueMember = "ID"
        cboPorez.DataSource = SelectResult("Select * from POREZIPDV order by ID", Nothing, True)
        cboPorez.DisplayMember = "Naziv"
        cboPorez.ValueMember = "ID"
        PuniArtikle()
        ' Reuses the New button's handler so the form opens with ID 0, empty fields, no grid
        ' selection and focus in the name box.
        btnNovi_Click(sender, e)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each keystroke reruns the query against the database.
    ''' </summary>
    Private Sub txtInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        PuniArtikle()
    End Sub

    Private Sub PuniArtikle()
        ' The input is wrapped as "%text%", so typing "sol" matches any name containing "sol". A %
        ' or _ typed by the user acts as a LIKE wildcard.
        Dim cmd As New SqlCommand("Select ID, Naziv from Artikli where Vrsta = 2 and Naziv like @Filter order by Naziv", myConnection)
        cmd.Parameters.AddWithValue("@Filter", "%" & txtInput.Text & "%")
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        dgvArtikli.DataSource = dt
        ' Rebinding would otherwise leave the first row current, so no row looks picked until the
        ' user clicks one.
        dgvArtikli.CurrentCell = Nothing
    End Sub

    Private Sub dgvArtikli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikli.Click
        ' A click on a header or an empty area with no selected row loads nothing.
        If dgvArtikli.SelectedRows.Count = 0 Then Exit Sub
        ' The subquery takes the main EAN first (GlavniEAN desc), or '' when the article has no
        ' code. The ID goes through CLng before it is concatenated, so only a number reaches the
        ' SQL text.
        Dim dt As DataTable = SelectResult("Select Artikli.*, isnull((Select top 1 EAN from EAN where EAN.IDArtikla = Artikli.ID order by GlavniEAN desc),'') as GlEAN from Artikli where ID=" & CLng(dgvArtikli.SelectedRows(0).Cells("ID").Value), Nothing, True)
        If dt.Rows.Count = 0 Then Exit Sub
        nudIDArtikla.Value = dt.Rows(0)("ID")
        txtNazivArtikla.Text = dt.Rows(0)("Naziv")
        txtSifra.Text = dt.Rows(0)("GlEAN")
        cboJMJ.SelectedValue = dt.Rows(0)("JMJ")
        cboOdjel.SelectedValue = dt.Rows(0)("Odjel")
        cboPorez.SelectedValue = dt.Rows(0)("Porez")
    End Sub

    ''' <summary>
    ''' Only the ID, name and code are cleared. The combos keep their values, so the next new
    ''' ingredient starts with the previous unit, department and tax.
    ''' </summary>
    Private Sub btnNovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovi.Click
        nudIDArtikla.Value = 0
        txtNazivArtikla.Text = ""
        txtSifra.Text = ""
        dgvArtikli.ClearSelection()
        txtNazivArtikla.Select()
    End Sub

    Private Sub btnNoviOdjel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviOdjel.Click
        frmOdjeli.Tag = "BRZI_UNOS_SASTOJCI"
        frmOdjeli.ShowDialog()
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        ' Permission 23 is checked for a new article and 24 for a change to an existing one.
        If nudIDArtikla.Value = 0 Then
            If Not DozvolaOK(23, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(24, gUserID, True) Then Exit Sub
        End If
        If txtNazivArtikla.Text.Trim = "" Then
            Poruka(ml_string(3423, "UPIŠITE NAZIV ARTIKLA !"))
            txtNazivArtikla.Select()
            Exit Sub
        ElseIf cboJMJ.SelectedValue Is Nothing Then
            Poruka(ml_string(3424, "ODABERITE JEDINIČNU MJERU !"))
            Exit Sub
        ElseIf cboOdjel.SelectedValue Is Nothing Then
            Poruka(ml_string(3425, "ODABERITE ODJEL !"))
            Exit Sub
        ElseIf cboPorez.SelectedValue Is Nothing Then
            Poruka(ml_string(3426, "ODABERITE POREZ !"))
            Exit Sub
        End If
        ' Counts the code on any other article. For a new article the ID is 0, so any existing row
        ' with this code blocks the save.
        If txtSifra.Text <> "" Then
            Dim cmdE As New SqlCommand("Select count(*) from EAN where EAN=@EAN and IDArtikla<>@ID", myConnection)
            cmdE.Parameters.AddWithValue("@EAN", txtSifra.Text)
            cmdE.Parameters.AddWithValue("@ID", CLng(nudIDArtikla.Value))
            If CInt(cmdE.ExecuteScalar()) > 0 Then
                Poruka("EAN VEĆ POSTOJI !")
                txtSifra.Select()
                Exit Sub
            End If
        End If
        Try
            ' The returned ID is written back before the copy. After a first save, a retry
            ' therefore updates the same article instead of inserting it again.
            nudIDArtikla.Value = SpremiSastojak(CLng(nudIDArtikla.Value), txtNazivArtikla.Text.Trim, txtSifra.Text, CInt(cboJMJ.SelectedValue), CInt(cboOdjel.SelectedValue), CInt(cboPorez.SelectedValue))
            ' The article is already committed on the main database, so a failed copy only shows a
            ' message.
            If KopirajMaticnePodatkeUDrugeBaze(1, CLng(nudIDArtikla.Value)) = False Then
                Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
            End If
            PuniArtikle()
            btnNovi_Click(sender, e)
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the ingredient (a new one when mIDArtikla is 0) with its code as the main EAN and
    ''' returns its ID.
    ''' </summary>
    Friend Shared Function SpremiSastojak(ByVal mIDArtikla As Long, ByVal mNaziv As String, ByVal mEAN As String, ByVal mJMJ As Integer, ByVal mOdjel As Integer, ByVal mPorez As Integer) As Long
        ' One command runs every statement inside a single transaction on the shared connection.
        Dim cmd As New SqlCommand("", myConnection)
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            cmd.Parameters.AddWithValue("@Naziv", mNaziv)
            ' A 35-character name gives a NazivKasa of its first 30 characters.
            cmd.Parameters.AddWithValue("@NazivKasa", Strings.Left(mNaziv, 30))
            cmd.Parameters.AddWithValue("@JMJ", mJMJ)
            cmd.Parameters.AddWithValue("@Odjel", mOdjel)
            cmd.Parameters.AddWithValue("@Porez", mPorez)
            cmd.Parameters.AddWithValue("@User", "" & gUserName)
            cmd.Parameters.AddWithValue("@Datum", Date.Now)
            ' A new row gets fixed values: Vrsta 2, active, not food, Uskladjenje 1, printer 0 and
            ' no consumption tax. SCOPE_IDENTITY returns the new ID, converted by CLng.
            If mIDArtikla = 0 Then
                cmd.CommandText = "INSERT INTO Artikli (Naziv, NazivKasa, StraniNaziv, Odjel, Porez, PPDa, PP, Vrsta, Promjena, Opis, Printer, Aktivan, Hrana, Uskladjenje, JMJ, UserOrg, DatumOrg) " & _
                                  " VALUES (@Naziv, @NazivKasa, '', @Odjel, @Porez, 0, 0, 2, 1, '', 0, 1, 0, 1, @JMJ, @User, @Datum); SELECT SCOPE_IDENTITY()"
                mIDArtikla = CLng(cmd.ExecuteScalar())
            Else
                ' Only the name, unit, department and tax change. Every other column of an
                ' existing article keeps its value.
                cmd.CommandText = "UPDATE Artikli SET Naziv=@Naziv, NazivKasa=@NazivKasa, Odjel=@Odjel, Porez=@Porez, JMJ=@JMJ, Promjena=1, UserLast=@User, DatumLast=@Datum where ID=@ID"
                cmd.Parameters.AddWithValue("@ID", mIDArtikla)
                cmd.ExecuteNonQuery()
            End If
            ' An empty or Nothing code leaves the EAN table untouched, so clearing the field does
            ' not remove codes the article already has.
            If If(mEAN, "") <> "" Then
                ' Cleared because the batch needs only @ID and @EAN, and @ID may already exist
                ' from the update branch.
                cmd.Parameters.Clear()
                ' For an article with codes A (main) and B, saving B sets A to 0, deletes B and
                ' reinserts it as main. This keeps one row per code and one main code.
                cmd.CommandText = "UPDATE EAN SET GlavniEAN=0 where IDArtikla=@ID; DELETE FROM EAN where IDArtikla=@ID and EAN=@EAN; INSERT INTO EAN (IDArtikla, EAN, GlavniEAN) VALUES (@ID, @EAN, 1)"
                cmd.Parameters.AddWithValue("@ID", mIDArtikla)
                cmd.Parameters.AddWithValue("@EAN", mEAN)
                cmd.ExecuteNonQuery()
            End If
            cmd.Transaction.Commit()
            Return mIDArtikla
        Catch ex As Exception
            ' Undoes the article and code changes together, then rethrows to the caller's handler.
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Function

End Class
