' Links one supplier article, handed in through the public fields, to one of the company's own
' active articles picked from a grid. Load copies those fields into the text boxes and fills the
' grid with active articles of kinds 2, 9 and 5, and typing in txttzrazi re-runs that query
' filtered by name. Button1 asks for confirmation, then MapirajArtikal replaces the mapping row in
' one transaction on the shared myConnection. The caller must set the fields before the form
' loads, because Load reads them only once, and it can read DialogResult Yes as success.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid


Public Class frmPristigliPodaciVI_map
#Region "  Polja  "
    ''' <summary>
    ''' The caller fills these before the form is shown; mIDPartnerMAP and mRobaID identify the
    ''' mapping row.
    ''' </summary>
    Public mSifra As String = ""
    Public mNaziv As String = ""
    Public mPartner As String = ""
    Public mJMJ As String = ""
    Public mUdioP As Decimal = 0
    Public mIdPartner As Integer = 0
    Public mIdArtikla As String = ""
    Public mIDPartnerMAP As Long = 0
    Public mIDArtMAP As Long = 0

    ''' <summary>
    ''' The supplier-side article id, written as text into id_artikladob by both the delete and the
    ''' insert.
    ''' </summary>
    Public mRobaID As Long = 0

    ''' <summary>
    ''' Created in Load over the grid; Button1 reads the active row through it, so it is Nothing
    ''' until Load has run.
    ''' </summary>
    Private searchHelper As WinGridKeyboardSearchHelper
    Private selRow As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing
#End Region

#Region "  Konstruktori  "
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

    Private Sub frmPristigliPodaci_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub frmPristigliPodaci_map_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtSifra.Text = Me.mSifra
        Me.txtPartner.Text = Me.mPartner
        Me.txtNaziv.Text = Me.mNaziv
        Me.txtJMJ.Text = Me.mJMJ
        Me.num_udio_partner.Value = Me.mUdioP
        ' A zero or negative share falls back to 1, so 0 gives 1 and 2.5 stays 2.5; this control's
        ' value is what gets saved as udio_jmj.
        Me.num_udiJMJ.Value = If(Me.mUdioP > 0, Me.mUdioP, 1D)


        ' Same query as the empty-filter branch of txttzrazi_TextChanged, so clearing the filter
        ' restores this list.
        Me.grdPristigliVI_map.DataSource = modSmartOffice.SelectResult("select id,Sifra sifra,Naziv naziv,jmj.NazivJMJ as jmj from artikli a left join jmj jmj on a.jmj=jmj.IDJMJ where a.vrsta in (2,9,5) and a.aktivan=1", Nothing, True)

        searchHelper = New WinGridKeyboardSearchHelper(grdPristigliVI_map)
        Me.txttzrazi.Focus()

    End Sub

    ''' <summary>
    ''' The column keys used here must match the aliases in the grid query; Item throws if a key is
    ''' missing.
    ''' </summary>
    Private Sub grdPristigliVI_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles grdPristigliVI_map.InitializeLayout

        e.Layout.Override.AllowRowSummaries = AllowRowSummaries.False
        e.Layout.ViewStyle = ViewStyle.SingleBand
        e.Layout.ViewStyleBand = ViewStyleBand.Vertical
        e.Layout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        e.Layout.Bands.Item(0).Columns.Item("naziv").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        e.Layout.Bands.Item(0).Columns.Item("id").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        e.Layout.Bands.Item(0).Columns.Item("sifra").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        e.Layout.Bands.Item(0).Columns.Item("naziv").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        e.Layout.Bands.Item(0).Columns.Item("jmj").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly


        Dim ci As Infragistics.Win.Appearance
        ' The Exists checks keep a second Add of the same key from failing when the layout is
        ' initialized again after the DataSource is reassigned.
        If Not e.Layout.Appearances.Exists("ActiveCell") Then
            ci = e.Layout.Appearances.Add("ActiveCell")
            ci.BackColor2 = Color.Yellow
            ci.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        End If
        e.Layout.Override.ActiveCellAppearance = e.Layout.Appearances.Item("ActiveCell")


        Dim ri As Infragistics.Win.Appearance
        If Not e.Layout.Appearances.Exists("ActiveRow") Then
            ri = e.Layout.Appearances.Add("ActiveRow")
            ri.BackColor2 = Color.Goldenrod
            ri.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        End If
        e.Layout.Override.ActiveRowAppearance = e.Layout.Appearances.Item("ActiveRow")


    End Sub

    Private Sub grdPristigliVI_ClickCellButton(ByVal sender As Object, ByVal e As CellEventArgs)

        Dim urowS As UltraGridRow = e.Cell.Row

    End Sub


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim idArtikla As Long = 0
        ' With no active row, nothing is saved and only a message is shown.
        If Not searchHelper.Grid.ActiveRow Is Nothing Then
            selRow = searchHelper.Grid.ActiveRow
            ' The cell value is converted implicitly to Long before it is passed to
            ' MapirajArtikal.
            idArtikla = selRow.Cells("id").Value
            If CMessageBox.Show(ml_string(5502, "Želite li povezati artikal dobavljača : ") & _
                                Chr(13) & Chr(10) & mNaziv & Chr(13) & Chr(10) & _
                                ml_string(5503, "sa artiklom :") & _
                                Chr(13) & Chr(10) & selRow.Cells("naziv").Value, _
                ml_string(5494, "Povezivanje artikala!"), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Try
                    MapirajArtikal(idArtikla)
                Catch ex As Exception
                    modSmartOffice.Poruka(ex.Message)
                    Exit Sub
                End Try
                Me.DialogResult = Windows.Forms.DialogResult.Yes
                Me.Close()
            End If
        Else
            modSmartOffice.Poruka(ml_string(5504, "Nije odabran niti jedan artikal !!"))
        End If


    End Sub

    Private Sub MapirajArtikal(ByVal _id As Long)
        Dim comm As New SqlClient.SqlCommand("", myConnection)
        Dim sql As String = ""
        Dim tran As SqlClient.SqlTransaction = Nothing
        Try
            ' BeginTransaction needs myConnection to be open already; both statements run in this
            ' one transaction.
            tran = myConnection.BeginTransaction()
            comm.Transaction = tran
            '10.02.2015 - provjera prije insert-a da ako postoji taj artikal uradi delete
            sql = "Delete from Artikli_DobavljaciMAP where iddobavljac=@iddobavljac and id_artikladob=@id_artikladob"
            comm.CommandText = sql
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("@iddobavljac", Me.mIDPartnerMAP)
            comm.Parameters.AddWithValue("@id_artikladob", CStr(Me.mRobaID))
            comm.ExecuteNonQuery()

            sql = "insert into Artikli_DobavljaciMAP (idartikla,iddobavljac,id_artikladob,naziv_artikladob,udio_jmj,jmj_artikla_dob) values (@idartikla,@iddobavljac,@id_artikladob,@naziv_artikladob,@udio_jmj,@jmj_artikla_dob)"
            comm.CommandText = sql
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("@idartikla", _id)
            comm.Parameters.AddWithValue("@iddobavljac", Me.mIDPartnerMAP)
            comm.Parameters.AddWithValue("@id_artikladob", CStr(Me.mRobaID))
            ' Apostrophes are removed from the stored name, so a name such as O'Neil is saved as
            ' ONeil.
            comm.Parameters.AddWithValue("@naziv_artikladob", Me.mNaziv.Replace("'", ""))
            comm.Parameters.AddWithValue("@udio_jmj", Me.num_udiJMJ.Value)
            ' Only the first three characters of the unit are kept: "KOMAD" becomes "KOM", and a
            ' shorter value stays as it is.
            comm.Parameters.AddWithValue("@jmj_artikla_dob", Microsoft.VisualBasic.Left(mJMJ, 3))
            comm.ExecuteNonQuery()
            tran.Commit()
        Catch ex As Exception
            ' The rollback undoes the delete when the insert fails, and the rethrow lets Button1
            ' report the error.
            If Not tran Is Nothing Then tran.Rollback()
            Throw
        End Try
    End Sub

    Private Sub txttzrazi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttzrazi.TextChanged
        ' Each keystroke re-queries the database; quotes are doubled so a typed apostrophe does
        ' not end the LIKE literal.
        If Me.txttzrazi.Text <> "" Then
            Me.grdPristigliVI_map.DataSource = modSmartOffice.SelectResult("select id,Sifra sifra,Naziv naziv,jmj.NazivJMJ as jmj from artikli a left join jmj jmj on a.jmj=jmj.IDJMJ where a.vrsta in (2,9,5) and a.aktivan=1 and a.naziv like '%" & Me.txttzrazi.Text.Replace("'", "''") & "%'", Nothing, True)
        Else
            Me.grdPristigliVI_map.DataSource = modSmartOffice.SelectResult("select id,Sifra sifra,Naziv naziv,jmj.NazivJMJ as jmj from artikli a left join jmj jmj on a.jmj=jmj.IDJMJ where a.vrsta in (2,9,5) and a.aktivan=1", Nothing, True)
        End If

    End Sub

    Private Sub txttzrazi_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttzrazi.ValueChanged

    End Sub
End Class
