''' <summary>
''' Shows the item rows of one incoming document in a grid, with header fields filled from public
''' members that the caller sets before showing the form. The constructor supplies the document id.
''' On load, that id and mMTID are passed to modVI_Postavke.NapuniPristigleVI_stavke to fetch the
''' rows. Each row has a button in the "mapiraj" column that opens frmPristigliPodaciVI_map with
''' that row's values, and a Yes result reloads the grid the same way.
''' </summary>
Public Class frmPristigliPodaciVI_det


  Public mMT As String = ""
  Public mDokBr As String = ""
  Public mPartner As String = ""
  Public mDokDatum As DateTime = DateTime.Now
  Public mIDpartnerMap As Long = 0
  Public mMTID As Long = 0
  ''' <summary>
  ''' Set only by the constructor and reused by both grid loads.
  ''' </summary>
  Private mIdDok As Integer = 0

  Public Sub New(ByVal _idDOK As Integer)

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    mIdDok = _idDOK

  End Sub

  Private Sub frmPristigliPodaci_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Escape Then
      Me.Close()
    End If
  End Sub

  ''' <summary>
  ''' The public fields are copied into the controls only here, so they must be assigned before the
  ''' form is shown.
  ''' </summary>
  Private Sub frmPristigliPodaci_det_Load(sender As Object, e As System.EventArgs) Handles Me.Load
    Me.txtMT.Text = mMT
    Me.txtPartner.Text = mPartner
    Me.txtxDokBroj.Text = mDokBr
    Me.dt_datum.Value = mDokDatum

    ' The column setup below expects the returned rows to include a "mapiraj" column.
    grdPristigliVI_det.DataSource = modVI_Postavke.NapuniPristigleVI_stavke(mIdDok, mMTID)

    With grdPristigliVI_det.DisplayLayout.Bands(0)

      .Columns("mapiraj").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
      .Columns("mapiraj").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
      .Columns("mapiraj").CellButtonAppearance.Image = My.Resources.recycle
      .Columns("mapiraj").CellButtonAppearance.ImageHAlign = Infragistics.Win.HAlign.Center

    End With

  End Sub


  Private Sub grdPristigliVI_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles grdPristigliVI_det.InitializeRow
    ' Or does not short-circuit, so both cells are read for each row. For example, id 15 with
    ' quantity 0 is orchid, while id 15 with quantity 3 is green.
    If e.Row.Cells("id_artikla").Value = 0 Or e.Row.Cells("kolicina").Value = 0 Then
      e.Row.Appearance.ForeColor = Color.MediumOrchid
    Else
      e.Row.Appearance.ForeColor = Color.MediumSeaGreen
    End If
  End Sub



  Private Sub grdPristigliVI_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles grdPristigliVI_det.InitializeLayout

    ' orjentacija result-a
    e.Layout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[True]
    e.Layout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
    e.Layout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical

    e.Layout.Bands(0).Columns("naziv_artikla").CellAppearance.BackColor = Color.AliceBlue

  End Sub


  Private Sub grdPristigliVI_ClickCellButton(sender As Object, e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles grdPristigliVI_det.ClickCellButton

    Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow = e.Cell.Row

    Using _map As New frmPristigliPodaciVI_map
      With _map
        .mPartner = mPartner
        ' The dialog's inputs come from other columns of the clicked row, so the data source must
        ' also provide NazivArtikla, SifraRobe, JMJ, faktor and Robaid.
        .mNaziv = aRow.Cells("NazivArtikla").Value
        .mIDPartnerMAP = mIDpartnerMap
        .mSifra = aRow.Cells("SifraRobe").Value
        .mJMJ = aRow.Cells("JMJ").Value
        .mUdioP = aRow.Cells("faktor").Value
        .mRobaID = aRow.Cells("Robaid").Value
        ' Any result other than Yes leaves the grid unchanged. The Using block disposes the dialog
        ' afterwards.
        If .ShowDialog = Windows.Forms.DialogResult.Yes Then
          ' Re-binding runs InitializeRow again for the new rows, so their colors match the
          ' updated data.
          grdPristigliVI_det.DataSource = modVI_Postavke.NapuniPristigleVI_stavke(mIdDok, mMTID)
        End If
      End With
    End Using

  End Sub


  Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
    Me.Close()
  End Sub

  Private Sub SplitContainer1_Panel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel2.Paint

  End Sub

  Private Sub txtMT_ValueChanged(sender As Object, e As System.EventArgs) Handles txtMT.ValueChanged

  End Sub
End Class
