<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregldVK
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OPIS")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("datum_pp")
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ambalaza")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("dobavlj")
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("nbvvr")
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("prdvr")
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("pretposn")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("pretpizn")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("porezosn")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("porizn")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("pptosn")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("pptizn")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("marza")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OIB_PAR")
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BROJ_DOK")
        Dim UltraGridColumn36 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DATUM_DOK")
        Dim UltraGridColumn37 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DATUM_DOS")
        Dim UltraGridColumn38 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("RADNA_JEDINICA")
        Dim UltraGridColumn39 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DATUM")
        Dim UltraGridColumn40 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("osnovica25")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn41 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("porez25")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn42 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("osnovica23")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn43 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("porez23")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn44 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("osnovica10")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn45 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("porez10")
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn46 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("osnovica5")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn47 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("porez5")
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn48 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OSNOVICA0")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn49 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NEOPOREZIVO")
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn50 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NEPRIZN_TROSAK")
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ColScrollRegion2 As Infragistics.Win.UltraWinGrid.ColScrollRegion = New Infragistics.Win.UltraWinGrid.ColScrollRegion(950)
        Dim ColScrollRegion5 As Infragistics.Win.UltraWinGrid.ColScrollRegion = New Infragistics.Win.UltraWinGrid.ColScrollRegion(-7)
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregldVK))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnPrijenosPodatakaNew = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.grdPodatci = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.dtpOd = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDo = New System.Windows.Forms.DateTimePicker
        Me.cboVRD = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnIspis = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdPodatci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnIspis)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 484)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 88)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOdustani.Location = New System.Drawing.Point(12, 19)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(150, 52)
        Me.btnOdustani.TabIndex = 12
        Me.btnOdustani.Text = "&Odustani"
        Me.btnOdustani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnPrijenosPodatakaNew
        '
        Me.btnPrijenosPodatakaNew.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrijenosPodatakaNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrijenosPodatakaNew.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrijenosPodatakaNew.Image = My.Resources.Resources.server_document
        Me.btnPrijenosPodatakaNew.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrijenosPodatakaNew.Location = New System.Drawing.Point(788, 16)
        Me.btnPrijenosPodatakaNew.Name = "btnPrijenosPodatakaNew"
        Me.btnPrijenosPodatakaNew.Size = New System.Drawing.Size(179, 52)
        Me.btnPrijenosPodatakaNew.TabIndex = 14
        Me.btnPrijenosPodatakaNew.Text = "&Dohvati podatke"
        Me.btnPrijenosPodatakaNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrijenosPodatakaNew.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.grdPodatci)
        Me.GroupBox2.Controls.Add(Me.dtpOd)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.dtpDo)
        Me.GroupBox2.Controls.Add(Me.btnPrijenosPodatakaNew)
        Me.GroupBox2.Controls.Add(Me.cboVRD)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cboMT)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(994, 484)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        '
        'grdPodatci
        '
        Me.grdPodatci.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn1.Header.Caption = "Opis dokumenta"
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.Caption = "Datum PP"
        UltraGridColumn2.Header.VisiblePosition = 1
        Appearance27.TextHAlignAsString = "Right"
        UltraGridColumn19.CellAppearance = Appearance27
        UltraGridColumn19.DefaultCellValue = "0"
        UltraGridColumn19.Format = "n2"
        Appearance34.TextHAlignAsString = "Center"
        UltraGridColumn19.Header.Appearance = Appearance34
        UltraGridColumn19.Header.Caption = "Ambalaža"
        UltraGridColumn19.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn19.Header.VisiblePosition = 26
        Appearance46.TextHAlignAsString = "Right"
        UltraGridColumn24.CellAppearance = Appearance46
        UltraGridColumn24.DefaultCellValue = "0"
        UltraGridColumn24.Format = "n2"
        Appearance53.TextHAlignAsString = "Center"
        UltraGridColumn24.Header.Appearance = Appearance53
        UltraGridColumn24.Header.Caption = "Iznos dobavljač"
        UltraGridColumn24.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn24.Header.VisiblePosition = 27
        Appearance78.TextHAlignAsString = "Right"
        UltraGridColumn25.CellAppearance = Appearance78
        UltraGridColumn25.DefaultCellValue = "0"
        UltraGridColumn25.Format = "n2"
        Appearance85.TextHAlignAsString = "Center"
        UltraGridColumn25.Header.Appearance = Appearance85
        UltraGridColumn25.Header.Caption = "NBV vrijednost"
        UltraGridColumn25.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn25.Header.VisiblePosition = 6
        Appearance94.TextHAlignAsString = "Right"
        UltraGridColumn26.CellAppearance = Appearance94
        UltraGridColumn26.DefaultCellValue = "0"
        UltraGridColumn26.Format = "n2"
        Appearance101.TextHAlignAsString = "Center"
        UltraGridColumn26.Header.Appearance = Appearance101
        UltraGridColumn26.Header.Caption = "PRD vrijednost"
        UltraGridColumn26.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn26.Header.VisiblePosition = 7
        Appearance2.TextHAlignAsString = "Right"
        UltraGridColumn27.CellAppearance = Appearance2
        UltraGridColumn27.DefaultCellValue = "0"
        UltraGridColumn27.Format = "n2"
        Appearance6.TextHAlignAsString = "Center"
        UltraGridColumn27.Header.Appearance = Appearance6
        UltraGridColumn27.Header.Caption = "Pretporez osnovica"
        UltraGridColumn27.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn27.Header.VisiblePosition = 13
        Appearance3.TextHAlignAsString = "Right"
        UltraGridColumn28.CellAppearance = Appearance3
        UltraGridColumn28.DefaultCellValue = "0"
        UltraGridColumn28.Format = "n2"
        Appearance7.TextHAlignAsString = "Center"
        UltraGridColumn28.Header.Appearance = Appearance7
        UltraGridColumn28.Header.Caption = "Pretporez iznos"
        UltraGridColumn28.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn28.Header.VisiblePosition = 14
        Appearance4.TextHAlignAsString = "Right"
        UltraGridColumn29.CellAppearance = Appearance4
        UltraGridColumn29.DefaultCellValue = "0"
        UltraGridColumn29.Format = "n2"
        Appearance8.TextHAlignAsString = "Center"
        UltraGridColumn29.Header.Appearance = Appearance8
        UltraGridColumn29.Header.Caption = "PDV osnovica"
        UltraGridColumn29.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn29.Header.VisiblePosition = 8
        Appearance9.TextHAlignAsString = "Right"
        UltraGridColumn30.CellAppearance = Appearance9
        UltraGridColumn30.DefaultCellValue = "0"
        UltraGridColumn30.Format = "n2"
        Appearance10.TextHAlignAsString = "Center"
        UltraGridColumn30.Header.Appearance = Appearance10
        UltraGridColumn30.Header.Caption = "PDV iznos"
        UltraGridColumn30.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn30.Header.VisiblePosition = 9
        Appearance11.TextHAlignAsString = "Right"
        UltraGridColumn31.CellAppearance = Appearance11
        UltraGridColumn31.DefaultCellValue = "0"
        UltraGridColumn31.Format = "n2"
        Appearance12.TextHAlignAsString = "Center"
        UltraGridColumn31.Header.Appearance = Appearance12
        UltraGridColumn31.Header.Caption = "PPT osnovica"
        UltraGridColumn31.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn31.Header.VisiblePosition = 10
        Appearance13.TextHAlignAsString = "Right"
        UltraGridColumn32.CellAppearance = Appearance13
        UltraGridColumn32.DefaultCellValue = "0"
        UltraGridColumn32.Format = "n2"
        Appearance14.TextHAlignAsString = "Center"
        UltraGridColumn32.Header.Appearance = Appearance14
        UltraGridColumn32.Header.Caption = "PPT iznos"
        UltraGridColumn32.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn32.Header.VisiblePosition = 11
        Appearance15.TextHAlignAsString = "Right"
        UltraGridColumn33.CellAppearance = Appearance15
        UltraGridColumn33.DefaultCellValue = "0"
        UltraGridColumn33.Format = "n2"
        Appearance16.TextHAlignAsString = "Center"
        UltraGridColumn33.Header.Appearance = Appearance16
        UltraGridColumn33.Header.Caption = "Marža"
        UltraGridColumn33.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn33.Header.VisiblePosition = 12
        UltraGridColumn34.Header.Caption = "OIB"
        UltraGridColumn34.Header.VisiblePosition = 2
        UltraGridColumn35.Header.Caption = "Broj dokumenta"
        UltraGridColumn35.Header.VisiblePosition = 3
        UltraGridColumn36.Header.Caption = "Datum dokumenta"
        UltraGridColumn36.Header.VisiblePosition = 4
        UltraGridColumn37.Header.Caption = "Datum dospijeća"
        UltraGridColumn37.Header.VisiblePosition = 5
        UltraGridColumn38.Header.Caption = "Radna jedinica"
        UltraGridColumn38.Header.VisiblePosition = 28
        UltraGridColumn38.Hidden = True
        UltraGridColumn39.Header.Caption = "Datum"
        UltraGridColumn39.Header.VisiblePosition = 29
        UltraGridColumn39.Hidden = True
        Appearance17.TextHAlignAsString = "Right"
        UltraGridColumn40.CellAppearance = Appearance17
        UltraGridColumn40.DefaultCellValue = "0"
        UltraGridColumn40.Format = "n2"
        Appearance18.TextHAlignAsString = "Center"
        UltraGridColumn40.Header.Appearance = Appearance18
        UltraGridColumn40.Header.Caption = "Osnovica 25%"
        UltraGridColumn40.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn40.Header.VisiblePosition = 15
        Appearance19.TextHAlignAsString = "Right"
        UltraGridColumn41.CellAppearance = Appearance19
        UltraGridColumn41.DefaultCellValue = "0"
        UltraGridColumn41.Format = "n2"
        Appearance20.TextHAlignAsString = "Center"
        UltraGridColumn41.Header.Appearance = Appearance20
        UltraGridColumn41.Header.Caption = "PDV 25%"
        UltraGridColumn41.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn41.Header.VisiblePosition = 16
        Appearance21.TextHAlignAsString = "Right"
        UltraGridColumn42.CellAppearance = Appearance21
        UltraGridColumn42.DefaultCellValue = "0"
        UltraGridColumn42.Format = "n2"
        Appearance22.TextHAlignAsString = "Center"
        UltraGridColumn42.Header.Appearance = Appearance22
        UltraGridColumn42.Header.Caption = "Osnovica 23%"
        UltraGridColumn42.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn42.Header.VisiblePosition = 17
        Appearance23.TextHAlignAsString = "Right"
        UltraGridColumn43.CellAppearance = Appearance23
        UltraGridColumn43.DefaultCellValue = "0"
        UltraGridColumn43.Format = "n2"
        Appearance24.TextHAlignAsString = "Center"
        UltraGridColumn43.Header.Appearance = Appearance24
        UltraGridColumn43.Header.Caption = "PDV 23%"
        UltraGridColumn43.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn43.Header.VisiblePosition = 18
        Appearance25.TextHAlignAsString = "Right"
        UltraGridColumn44.CellAppearance = Appearance25
        UltraGridColumn44.DefaultCellValue = "0"
        UltraGridColumn44.Format = "n2"
        Appearance26.TextHAlignAsString = "Center"
        UltraGridColumn44.Header.Appearance = Appearance26
        UltraGridColumn44.Header.Caption = "Osnovica 10%"
        UltraGridColumn44.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn44.Header.VisiblePosition = 19
        Appearance43.TextHAlignAsString = "Right"
        UltraGridColumn45.CellAppearance = Appearance43
        UltraGridColumn45.DefaultCellValue = "0"
        UltraGridColumn45.Format = "n2"
        Appearance44.TextHAlignAsString = "Center"
        UltraGridColumn45.Header.Appearance = Appearance44
        UltraGridColumn45.Header.Caption = "PDV 10%"
        UltraGridColumn45.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn45.Header.VisiblePosition = 20
        Appearance41.TextHAlignAsString = "Right"
        UltraGridColumn46.CellAppearance = Appearance41
        UltraGridColumn46.DefaultCellValue = "0"
        UltraGridColumn46.Format = "n2"
        Appearance42.TextHAlignAsString = "Center"
        UltraGridColumn46.Header.Appearance = Appearance42
        UltraGridColumn46.Header.Caption = "Osnovica 5%"
        UltraGridColumn46.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn46.Header.VisiblePosition = 21
        Appearance45.TextHAlignAsString = "Right"
        UltraGridColumn47.CellAppearance = Appearance45
        UltraGridColumn47.DefaultCellValue = "0"
        UltraGridColumn47.Format = "n2"
        Appearance30.TextHAlignAsString = "Center"
        UltraGridColumn47.Header.Appearance = Appearance30
        UltraGridColumn47.Header.Caption = "PDV 5%"
        UltraGridColumn47.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn47.Header.VisiblePosition = 22
        Appearance31.TextHAlignAsString = "Right"
        UltraGridColumn48.CellAppearance = Appearance31
        UltraGridColumn48.DefaultCellValue = "0"
        UltraGridColumn48.Format = "n2"
        Appearance32.TextHAlignAsString = "Center"
        UltraGridColumn48.Header.Appearance = Appearance32
        UltraGridColumn48.Header.Caption = "Osnovica 0%"
        UltraGridColumn48.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn48.Header.VisiblePosition = 23
        Appearance50.TextHAlignAsString = "Right"
        UltraGridColumn49.CellAppearance = Appearance50
        UltraGridColumn49.DefaultCellValue = "0"
        UltraGridColumn49.Format = "n2"
        Appearance51.TextHAlignAsString = "Center"
        UltraGridColumn49.Header.Appearance = Appearance51
        UltraGridColumn49.Header.Caption = "Neoporezivo"
        UltraGridColumn49.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn49.Header.VisiblePosition = 25
        Appearance48.TextHAlignAsString = "Right"
        UltraGridColumn50.CellAppearance = Appearance48
        UltraGridColumn50.Format = "n2"
        Appearance49.TextHAlignAsString = "Right"
        UltraGridColumn50.Header.Appearance = Appearance49
        UltraGridColumn50.Header.Caption = "Nepriznati trošak"
        UltraGridColumn50.Header.VisiblePosition = 24
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn19, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27, UltraGridColumn28, UltraGridColumn29, UltraGridColumn30, UltraGridColumn31, UltraGridColumn32, UltraGridColumn33, UltraGridColumn34, UltraGridColumn35, UltraGridColumn36, UltraGridColumn37, UltraGridColumn38, UltraGridColumn39, UltraGridColumn40, UltraGridColumn41, UltraGridColumn42, UltraGridColumn43, UltraGridColumn44, UltraGridColumn45, UltraGridColumn46, UltraGridColumn47, UltraGridColumn48, UltraGridColumn49, UltraGridColumn50})
        UltraGridBand1.SummaryFooterCaption = "UKUPNO :"
        Me.grdPodatci.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.grdPodatci.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.grdPodatci.DisplayLayout.BorderStyleCaption = Infragistics.Win.UIElementBorderStyle.Rounded4Thick
        Me.grdPodatci.DisplayLayout.ColScrollRegions.Add(ColScrollRegion2)
        Me.grdPodatci.DisplayLayout.ColScrollRegions.Add(ColScrollRegion5)
        Me.grdPodatci.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.grdPodatci.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.grdPodatci.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
        Me.grdPodatci.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.grdPodatci.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsVista
        Me.grdPodatci.DisplayLayout.Override.NullText = """"""
        Me.grdPodatci.DisplayLayout.Override.RowSelectorNumberStyle = Infragistics.Win.UltraWinGrid.RowSelectorNumberStyle.VisibleIndex
        Me.grdPodatci.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.True
        Me.grdPodatci.DisplayLayout.Override.RowSelectorStyle = Infragistics.Win.HeaderStyle.WindowsVista
        Me.grdPodatci.DisplayLayout.Override.RowSizingArea = Infragistics.Win.UltraWinGrid.RowSizingArea.EntireRow
        Appearance52.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance52.BackColor2 = System.Drawing.Color.SteelBlue
        Me.grdPodatci.DisplayLayout.Override.SelectedRowAppearance = Appearance52
        Me.grdPodatci.DisplayLayout.Override.SummaryDisplayArea = CType((Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.BottomFixed Or Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.GroupByRowsFooter), Infragistics.Win.UltraWinGrid.SummaryDisplayAreas)
        Appearance59.TextHAlignAsString = "Right"
        Me.grdPodatci.DisplayLayout.Override.SummaryFooterAppearance = Appearance59
        Me.grdPodatci.DisplayLayout.Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.True
        Appearance57.TextHAlignAsString = "Right"
        Me.grdPodatci.DisplayLayout.Override.SummaryValueAppearance = Appearance57
        Me.grdPodatci.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grdPodatci.Location = New System.Drawing.Point(15, 118)
        Me.grdPodatci.Name = "grdPodatci"
        Me.grdPodatci.Size = New System.Drawing.Size(952, 360)
        Me.grdPodatci.TabIndex = 33
        Me.grdPodatci.Text = "UltraGrid1"
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOd.Location = New System.Drawing.Point(571, 26)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Size = New System.Drawing.Size(92, 20)
        Me.dtpOd.TabIndex = 29
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(543, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "do:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(510, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Period od:"
        '
        'dtpDo
        '
        Me.dtpDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDo.Location = New System.Drawing.Point(571, 55)
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Size = New System.Drawing.Size(92, 20)
        Me.dtpDo.TabIndex = 30
        Me.dtpDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'cboVRD
        '
        Me.cboVRD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboVRD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboVRD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVRD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVRD.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboVRD.FormattingEnabled = True
        Me.cboVRD.Location = New System.Drawing.Point(130, 52)
        Me.cboVRD.Name = "cboVRD"
        Me.cboVRD.Size = New System.Drawing.Size(351, 21)
        Me.cboVRD.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Vrsta dokumenta :"
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Location = New System.Drawing.Point(130, 25)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(351, 21)
        Me.cboMT.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "MT :"
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        Me.btnIspis.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIspis.Location = New System.Drawing.Point(817, 24)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(150, 52)
        Me.btnIspis.TabIndex = 13
        Me.btnIspis.Text = "&Ispis"
        Me.btnIspis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'frmPregldVK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(994, 572)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPregldVK"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pregled dokumenata za vanjsko knjiženje"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grdPodatci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPrijenosPodatakaNew As System.Windows.Forms.Button
    Friend WithEvents cboVRD As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents grdPodatci As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents btnIspis As System.Windows.Forms.Button
End Class
