''' <summary>
''' Shows the detail rows of one document in a grid and lets the user open a mapping dialog for a
''' selected row. The caller passes the document id and partner OIB to the constructor and sets the
''' public header fields before the form loads. Load puts those fields into labels, fills the grid
''' through fill_details_from_proxy, adds an image column and colours each row. The mapping dialog
''' is opened by double-clicking or by clicking a cell at column index 17. A Yes result reloads the
''' grid the same way, restores the scroll position, rebuilds the image column and recolours the
''' rows.
''' </summary>
Public Class frm_b2b_det

    Public mMT As String = ""
    Public mDokBr As String = ""
    Public mPartner As String = ""
    Public mDokDatum As Date = Now
    Public mIDpartnerMap As Long = 0
    ''' <summary>
    ''' The constructor does not set this, so it must be assigned before Load, because both grid
    ''' loads pass it along with mIdDok and partner_oib.
    ''' </summary>
    Public mMTID As Long = 0

    Private mIdDok As Integer = 0
    Private partner_oib As String = ""

    Public Sub New(ByVal _idDOK As Integer, ByVal _partner_OIB As String)
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
        mIdDok = _idDOK
        partner_oib = _partner_OIB
    End Sub

    Private Sub frm_b2b_det_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' A first Escape only clears any row selection, and a second Escape with nothing selected
        ' closes the form.
        If e.KeyCode = Keys.Escape Then
            If DataGridView1.SelectedRows.Count = 0 Then
                Close()
            Else
                DataGridView1.ClearSelection()
            End If
        End If
    End Sub

    Private Sub frm_b2b_det_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        lblMT.Text = mMT
        lblPartner.Text = mPartner
        lblBrojDok.Text = mDokBr
        lblDatum.Text = Format(mDokDatum, "dd.MM.yyyy")

        DataGridView1.DataSource = fill_details_from_proxy(mIdDok, mMTID, partner_oib)

        'dodaj kolonu za MAP
        Dim Imagecol As New DataGridViewImageColumn()
        Imagecol.Name = "Mapiraj"    'Column name
        Imagecol.HeaderText = "Mapiraj"   'Column Header text you wants to show
        Imagecol.Image = My.Resources.add_file_16x16   'Your Image you wants to display
        Imagecol.Width = 60
        ' The column is appended after the data columns, and CellClick finds it by index 17 rather
        ' than by name.
        DataGridView1.Columns.Add(Imagecol)

        boje()

    End Sub

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Public Sub boje()
        For i As Integer = 0 To DataGridView1.RowCount - 1
            ' Or evaluates both tests, so a row with id_artikla 5 and kolicina 0 is still pink.
            If DataGridView1.Rows(i).Cells("id_artikla").Value = 0 Or DataGridView1.Rows(i).Cells("kolicina").Value = 0 Then
                DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.LightPink
            ElseIf (DataGridView1.Rows(i).Cells("moja_vrsta_artikla").Value = 9 Or DataGridView1.Rows(i).Cells("moja_vrsta_artikla").Value = 93 Or DataGridView1.Rows(i).Cells("moja_vrsta_artikla").Value = 96) And DataGridView1.Rows(i).Cells("mpc_kalk").Value = -1 Then
                DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
            Else
                DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
            End If
        Next
        ' With no row selected, the first Escape closes the form.
        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' RowIndex -1 is the header row, so header clicks are ignored.
        If e.ColumnIndex = 17 AndAlso e.RowIndex >= 0 Then
            mapiranje()
        End If
    End Sub

    Private Sub mapiranje()
        ' This works on the selected row, not the clicked cell, and does nothing if no row is
        ' selected.
        If DataGridView1.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        Using frm As New frm_b2b_map
            With frm
                .mPartner = mPartner
                .mNaziv = DataGridView1.SelectedRows(0).Cells("NazivArtikla").Value
                .mIDPartnerMAP = mIDpartnerMap
                .mSifra = DataGridView1.SelectedRows(0).Cells("SifraRobe").Value
                .mJMJ = DataGridView1.SelectedRows(0).Cells("JMJ").Value
                .mUdioP = DataGridView1.SelectedRows(0).Cells("faktor").Value
                .mRobaID = DataGridView1.SelectedRows(0).Cells("Robaid").Value

                'samo da se dalje ne ide
                Dim gldispl As Integer = DataGridView1.FirstDisplayedScrollingRowIndex

                ' gldispl is read before the dialog opens so the reload below can scroll back to
                ' the same first row.
                If .ShowDialog = Windows.Forms.DialogResult.Yes Then
                    DataGridView1.DataSource = fill_details_from_proxy(mIdDok, mMTID, partner_oib)
                    'vrati scrollanje
                    DataGridView1.FirstDisplayedScrollingRowIndex = gldispl

                    'dodaj kolonu za MAP
                    If DataGridView1.Columns.Contains("Mapiraj") Then
                        ' The old image column is removed before the new one is added, so there
                        ' are never two Mapiraj columns.
                        DataGridView1.Columns.Remove("Mapiraj")
                    End If
                    Dim Imagecol As New DataGridViewImageColumn()
                    Imagecol.Name = "Mapiraj"                      'Column name
                    Imagecol.HeaderText = "Mapiraj"                'Column Header text you wants to show
                    Imagecol.Image = My.Resources.add_file_16x16   'Your Image you wants to display
                    Imagecol.Width = 60
                    DataGridView1.Columns.Add(Imagecol)

                    ' The row colours are set again on the freshly reloaded rows.
                    boje()
                End If
            End With
        End Using

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As System.EventArgs) Handles DataGridView1.DoubleClick
        mapiranje()
    End Sub

    Private Sub btn_odustani_Click(sender As System.Object, e As System.EventArgs) Handles btn_odustani.Click
        Me.Close()
    End Sub

End Class
