' InitializeComponent of frmAutoBrzeTipke, written for the build from the controls its code uses:
' the 135 quick-key buttons (RadioButton1 to RadioButton135, shown as buttons, four layers of them),
' the departments grid with its Odabir/ID/Naziv/Boja columns and the choice of MT, till and key count.
Partial Public Class frmAutoBrzeTipke

    ''' <summary>
    ''' Created in InitializeComponent; no component is added to it here.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The keys are radio buttons shown as buttons, all inside GroupBox2. Checking one unchecks the
    ''' others there, so at most one key is selected, while the layer buttons on the form keep their
    ''' own choice.
    ''' </summary>
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Key n sits at column (n-1) mod 15 and row (n-1)\15, at X = 6 + 61·column and Y = 19 +
    ''' 59·row. Key 15 gives column 14 and X = 860, the last of row one.
    ''' </summary>
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Key 16 gives row 1, column 0, so (6, 78), the start of the second row.
    ''' </summary>
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Key 30 closes the second row at (860, 78).
    ''' </summary>
    Friend WithEvents RadioButton30 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton31 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton32 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton33 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton35 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton36 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton37 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton38 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton39 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton40 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton41 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton42 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton43 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton44 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Key 45 closes the third row at (860, 137). The "45" key-count choice therefore covers rows
    ''' one to three, "90" six rows and "135" all nine.
    ''' </summary>
    Friend WithEvents RadioButton45 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Key 46 opens the fourth row at Y = 19 + 59·3 = 196.
    ''' </summary>
    Friend WithEvents RadioButton46 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton47 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton48 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton49 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton50 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton51 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton52 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton53 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton54 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton55 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton56 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton57 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton58 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton59 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Key 60 ends the fourth row at (860, 196).
    ''' </summary>
    Friend WithEvents RadioButton60 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Key 61 starts the fifth row at Y = 255.
    ''' </summary>
    Friend WithEvents RadioButton61 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton62 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton63 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton64 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton65 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton66 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton67 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton68 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton69 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton70 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton71 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton72 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton73 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton74 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Key 75 ends the fifth row at (860, 255). Key 135 follows the same rule to (860, 491), the
    ''' last key in the 560-pixel group box.
    ''' </summary>
    Friend WithEvents RadioButton75 As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Boja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBriši = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnPostaviBoje = New System.Windows.Forms.Button()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.cboBrzeTipke = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbLayer1 = New System.Windows.Forms.RadioButton()
        Me.rbLayer2 = New System.Windows.Forms.RadioButton()
        Me.rbLayer3 = New System.Windows.Forms.RadioButton()
        Me.chkOdaberiSve = New System.Windows.Forms.CheckBox()
        Me.chkMPC0 = New System.Windows.Forms.CheckBox()
        Me.rbArtikliSvi = New System.Windows.Forms.RadioButton()
        Me.rbArtikliSamoIzCjenika = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.RadioButton19 = New System.Windows.Forms.RadioButton()
        Me.RadioButton20 = New System.Windows.Forms.RadioButton()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.RadioButton23 = New System.Windows.Forms.RadioButton()
        Me.RadioButton24 = New System.Windows.Forms.RadioButton()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.RadioButton27 = New System.Windows.Forms.RadioButton()
        Me.RadioButton28 = New System.Windows.Forms.RadioButton()
        Me.RadioButton29 = New System.Windows.Forms.RadioButton()
        Me.RadioButton30 = New System.Windows.Forms.RadioButton()
        Me.RadioButton31 = New System.Windows.Forms.RadioButton()
        Me.RadioButton32 = New System.Windows.Forms.RadioButton()
        Me.RadioButton33 = New System.Windows.Forms.RadioButton()
        Me.RadioButton34 = New System.Windows.Forms.RadioButton()
        Me.RadioButton35 = New System.Windows.Forms.RadioButton()
        Me.RadioButton36 = New System.Windows.Forms.RadioButton()
        Me.RadioButton37 = New System.Windows.Forms.RadioButton()
        Me.RadioButton38 = New System.Windows.Forms.RadioButton()
        Me.RadioButton39 = New System.Windows.Forms.RadioButton()
        Me.RadioButton40 = New System.Windows.Forms.RadioButton()
        Me.RadioButton41 = New System.Windows.Forms.RadioButton()
        Me.RadioButton42 = New System.Windows.Forms.RadioButton()
        Me.RadioButton43 = New System.Windows.Forms.RadioButton()
        Me.RadioButton44 = New System.Windows.Forms.RadioButton()
        Me.RadioButton45 = New System.Windows.Forms.RadioButton()
        Me.RadioButton46 = New System.Windows.Forms.RadioButton()
        Me.RadioButton47 = New System.Windows.Forms.RadioButton()
        Me.RadioButton48 = New System.Windows.Forms.RadioButton()
        Me.RadioButton49 = New System.Windows.Forms.RadioButton()
        Me.RadioButton50 = New System.Windows.Forms.RadioButton()
        Me.RadioButton51 = New System.Windows.Forms.RadioButton()
        Me.RadioButton52 = New System.Windows.Forms.RadioButton()
        Me.RadioButton53 = New System.Windows.Forms.RadioButton()
        Me.RadioButton54 = New System.Windows.Forms.RadioButton()
        Me.RadioButton55 = New System.Windows.Forms.RadioButton()
        Me.RadioButton56 = New System.Windows.Forms.RadioButton()
        Me.RadioButton57 = New System.Windows.Forms.RadioButton()
        Me.RadioButton58 = New System.Windows.Forms.RadioButton()
        Me.RadioButton59 = New System.Windows.Forms.RadioButton()
        Me.RadioButton60 = New System.Windows.Forms.RadioButton()
        Me.RadioButton61 = New System.Windows.Forms.RadioButton()
        Me.RadioButton62 = New System.Windows.Forms.RadioButton()
        Me.RadioButton63 = New System.Windows.Forms.RadioButton()
        Me.RadioButton64 = New System.Windows.Forms.RadioButton()
        Me.RadioButton65 = New System.Windows.Forms.RadioButton()
        Me.RadioButton66 = New System.Windows.Forms.RadioButton()
        Me.RadioButton67 = New System.Windows.Forms.RadioButton()
        Me.RadioButton68 = New System.Windows.Forms.RadioButton()
        Me.RadioButton69 = New System.Windows.Forms.RadioButton()
        Me.RadioButton70 = New System.Windows.Forms.RadioButton()
        Me.RadioButton71 = New System.Windows.Forms.RadioButton()
        Me.RadioButton72 = New System.Windows.Forms.RadioButton()
        Me.RadioButton73 = New System.Windows.Forms.RadioButton()
        Me.RadioButton74 = New System.Windows.Forms.RadioButton()
        Me.RadioButton75 = New System.Windows.Forms.RadioButton()
        Me.RadioButton76 = New System.Windows.Forms.RadioButton()
        Me.RadioButton77 = New System.Windows.Forms.RadioButton()
        Me.RadioButton78 = New System.Windows.Forms.RadioButton()
        Me.RadioButton79 = New System.Windows.Forms.RadioButton()
        Me.RadioButton80 = New System.Windows.Forms.RadioButton()
        Me.RadioButton81 = New System.Windows.Forms.RadioButton()
        Me.RadioButton82 = New System.Windows.Forms.RadioButton()
        Me.RadioButton83 = New System.Windows.Forms.RadioButton()
        Me.RadioButton84 = New System.Windows.Forms.RadioButton()
        Me.RadioButton85 = New System.Windows.Forms.RadioButton()
        Me.RadioButton86 = New System.Windows.Forms.RadioButton()
        Me.RadioButton87 = New System.Windows.Forms.RadioButton()
        Me.RadioButton88 = New System.Windows.Forms.RadioButton()
        Me.RadioButton89 = New System.Windows.Forms.RadioButton()
        Me.RadioButton90 = New System.Windows.Forms.RadioButton()
        Me.RadioButton91 = New System.Windows.Forms.RadioButton()
        Me.RadioButton92 = New System.Windows.Forms.RadioButton()
        Me.RadioButton93 = New System.Windows.Forms.RadioButton()
        Me.RadioButton94 = New System.Windows.Forms.RadioButton()
        Me.RadioButton95 = New System.Windows.Forms.RadioButton()
        Me.RadioButton96 = New System.Windows.Forms.RadioButton()
        Me.RadioButton97 = New System.Windows.Forms.RadioButton()
        Me.RadioButton98 = New System.Windows.Forms.RadioButton()
        Me.RadioButton99 = New System.Windows.Forms.RadioButton()
        Me.RadioButton100 = New System.Windows.Forms.RadioButton()
        Me.RadioButton101 = New System.Windows.Forms.RadioButton()
        Me.RadioButton102 = New System.Windows.Forms.RadioButton()
        Me.RadioButton103 = New System.Windows.Forms.RadioButton()
        Me.RadioButton104 = New System.Windows.Forms.RadioButton()
        Me.RadioButton105 = New System.Windows.Forms.RadioButton()
        Me.RadioButton106 = New System.Windows.Forms.RadioButton()
        Me.RadioButton107 = New System.Windows.Forms.RadioButton()
        Me.RadioButton108 = New System.Windows.Forms.RadioButton()
        Me.RadioButton109 = New System.Windows.Forms.RadioButton()
        Me.RadioButton110 = New System.Windows.Forms.RadioButton()
        Me.RadioButton111 = New System.Windows.Forms.RadioButton()
        Me.RadioButton112 = New System.Windows.Forms.RadioButton()
        Me.RadioButton113 = New System.Windows.Forms.RadioButton()
        Me.RadioButton114 = New System.Windows.Forms.RadioButton()
        Me.RadioButton115 = New System.Windows.Forms.RadioButton()
        Me.RadioButton116 = New System.Windows.Forms.RadioButton()
        Me.RadioButton117 = New System.Windows.Forms.RadioButton()
        Me.RadioButton118 = New System.Windows.Forms.RadioButton()
        Me.RadioButton119 = New System.Windows.Forms.RadioButton()
        Me.RadioButton120 = New System.Windows.Forms.RadioButton()
        Me.RadioButton121 = New System.Windows.Forms.RadioButton()
        Me.RadioButton122 = New System.Windows.Forms.RadioButton()
        Me.RadioButton123 = New System.Windows.Forms.RadioButton()
        Me.RadioButton124 = New System.Windows.Forms.RadioButton()
        Me.RadioButton125 = New System.Windows.Forms.RadioButton()
        Me.RadioButton126 = New System.Windows.Forms.RadioButton()
        Me.RadioButton127 = New System.Windows.Forms.RadioButton()
        Me.RadioButton128 = New System.Windows.Forms.RadioButton()
        Me.RadioButton129 = New System.Windows.Forms.RadioButton()
        Me.RadioButton130 = New System.Windows.Forms.RadioButton()
        Me.RadioButton131 = New System.Windows.Forms.RadioButton()
        Me.RadioButton132 = New System.Windows.Forms.RadioButton()
        Me.RadioButton133 = New System.Windows.Forms.RadioButton()
        Me.RadioButton134 = New System.Windows.Forms.RadioButton()
        Me.RadioButton135 = New System.Windows.Forms.RadioButton()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'choice of MT, till and key count
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(40, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "MT"
        Me.Label2.Location = New System.Drawing.Point(270, 15)
        Me.Label2.Size = New System.Drawing.Size(40, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Kasa"
        Me.Label3.Location = New System.Drawing.Point(500, 15)
        Me.Label3.Size = New System.Drawing.Size(70, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Broj tipki"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.Location = New System.Drawing.Point(55, 12)
        Me.cboMT.Size = New System.Drawing.Size(200, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKasa.Location = New System.Drawing.Point(315, 12)
        Me.cboKasa.Size = New System.Drawing.Size(170, 21)
        Me.cboKasa.Name = "cboKasa"
        Me.cboBrzeTipke.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBrzeTipke.Location = New System.Drawing.Point(575, 12)
        Me.cboBrzeTipke.Size = New System.Drawing.Size(70, 21)
        Me.cboBrzeTipke.Name = "cboBrzeTipke"
        Me.cboBrzeTipke.Items.AddRange(New Object() {"45", "90", "135"})
        Me.btnPrikazi.Location = New System.Drawing.Point(660, 8)
        Me.btnPrikazi.Size = New System.Drawing.Size(100, 30)
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.Text = "Prikaži"
        Me.rbLayer1.Location = New System.Drawing.Point(780, 12)
        Me.rbLayer1.Size = New System.Drawing.Size(65, 21)
        Me.rbLayer1.Name = "rbLayer1"
        Me.rbLayer1.Text = "Layer 1"
        Me.rbLayer2.Location = New System.Drawing.Point(850, 12)
        Me.rbLayer2.Size = New System.Drawing.Size(65, 21)
        Me.rbLayer2.Name = "rbLayer2"
        Me.rbLayer2.Text = "Layer 2"
        Me.rbLayer3.Location = New System.Drawing.Point(920, 12)
        Me.rbLayer3.Size = New System.Drawing.Size(65, 21)
        Me.rbLayer3.Name = "rbLayer3"
        Me.rbLayer3.Text = "Layer 3"
        '
        'GroupBox1: departments
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 45)
        Me.GroupBox1.Size = New System.Drawing.Size(300, 560)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Odjeli"
        Me.Odabir.Name = "Odabir"
        Me.Odabir.HeaderText = "Odabir"
        Me.Odabir.Width = 50
        Me.ID.Name = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.DataPropertyName = "ID"
        Me.ID.Width = 40
        Me.ID.ReadOnly = True
        Me.Naziv.Name = "Naziv"
        Me.Naziv.HeaderText = "Naziv"
        Me.Naziv.DataPropertyName = "Naziv"
        Me.Naziv.Width = 130
        Me.Naziv.ReadOnly = True
        Me.Boja.Name = "Boja"
        Me.Boja.HeaderText = "Boja"
        Me.Boja.Width = 50
        Me.Boja.ReadOnly = True
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AutoGenerateColumns = False
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Odabir, Me.ID, Me.Naziv, Me.Boja})
        Me.dgv.Location = New System.Drawing.Point(6, 19)
        Me.dgv.Size = New System.Drawing.Size(288, 400)
        Me.dgv.Name = "dgv"
        Me.chkOdaberiSve.Location = New System.Drawing.Point(6, 425)
        Me.chkOdaberiSve.Size = New System.Drawing.Size(100, 21)
        Me.chkOdaberiSve.Name = "chkOdaberiSve"
        Me.chkOdaberiSve.Text = "Odaberi sve"
        Me.btnPostaviBoje.Location = New System.Drawing.Point(190, 422)
        Me.btnPostaviBoje.Size = New System.Drawing.Size(100, 30)
        Me.btnPostaviBoje.Name = "btnPostaviBoje"
        Me.btnPostaviBoje.Text = "Postavi boje"
        Me.GroupBox3.Location = New System.Drawing.Point(6, 455)
        Me.GroupBox3.Size = New System.Drawing.Size(288, 95)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Artikli"
        Me.rbArtikliSvi.Location = New System.Drawing.Point(6, 19)
        Me.rbArtikliSvi.Size = New System.Drawing.Size(200, 21)
        Me.rbArtikliSvi.Name = "rbArtikliSvi"
        Me.rbArtikliSvi.Text = "Svi artikli"
        Me.rbArtikliSamoIzCjenika.Location = New System.Drawing.Point(6, 42)
        Me.rbArtikliSamoIzCjenika.Size = New System.Drawing.Size(200, 21)
        Me.rbArtikliSamoIzCjenika.Name = "rbArtikliSamoIzCjenika"
        Me.rbArtikliSamoIzCjenika.Text = "Samo artikli iz cjenika"
        Me.chkMPC0.Location = New System.Drawing.Point(24, 65)
        Me.chkMPC0.Size = New System.Drawing.Size(200, 21)
        Me.chkMPC0.Name = "chkMPC0"
        Me.chkMPC0.Text = "I artikli s MPC 0"
        Me.rbArtikliSvi.Checked = True
        Me.chkMPC0.Visible = False
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbArtikliSvi, Me.rbArtikliSamoIzCjenika, Me.chkMPC0})
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgv, Me.chkOdaberiSve, Me.btnPostaviBoje, Me.GroupBox3})
        '
        'GroupBox2: the quick keys of one layer, 15 in a row
        '
        Me.GroupBox2.Location = New System.Drawing.Point(320, 45)
        Me.GroupBox2.Size = New System.Drawing.Size(930, 560)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Brze tipke"
        Me.RadioButton1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton1.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton1.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton2.Location = New System.Drawing.Point(67, 19)
        Me.RadioButton2.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton3.Location = New System.Drawing.Point(128, 19)
        Me.RadioButton3.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton4.Location = New System.Drawing.Point(189, 19)
        Me.RadioButton4.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton5.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton5.Location = New System.Drawing.Point(250, 19)
        Me.RadioButton5.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton6.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton6.Location = New System.Drawing.Point(311, 19)
        Me.RadioButton6.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton7.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton7.Location = New System.Drawing.Point(372, 19)
        Me.RadioButton7.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton8.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton8.Location = New System.Drawing.Point(433, 19)
        Me.RadioButton8.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton9.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton9.Location = New System.Drawing.Point(494, 19)
        Me.RadioButton9.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton10.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton10.Location = New System.Drawing.Point(555, 19)
        Me.RadioButton10.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton11.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton11.Location = New System.Drawing.Point(616, 19)
        Me.RadioButton11.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton12.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton12.Location = New System.Drawing.Point(677, 19)
        Me.RadioButton12.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton13.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton13.Location = New System.Drawing.Point(738, 19)
        Me.RadioButton13.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton14.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton14.Location = New System.Drawing.Point(799, 19)
        Me.RadioButton14.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton15.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton15.Location = New System.Drawing.Point(860, 19)
        Me.RadioButton15.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton16.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton16.Location = New System.Drawing.Point(6, 78)
        Me.RadioButton16.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton17.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton17.Location = New System.Drawing.Point(67, 78)
        Me.RadioButton17.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton18.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton18.Location = New System.Drawing.Point(128, 78)
        Me.RadioButton18.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton19.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton19.Location = New System.Drawing.Point(189, 78)
        Me.RadioButton19.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton20.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton20.Location = New System.Drawing.Point(250, 78)
        Me.RadioButton20.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton21.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton21.Location = New System.Drawing.Point(311, 78)
        Me.RadioButton21.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton22.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton22.Location = New System.Drawing.Point(372, 78)
        Me.RadioButton22.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton23.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton23.Location = New System.Drawing.Point(433, 78)
        Me.RadioButton23.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton24.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton24.Location = New System.Drawing.Point(494, 78)
        Me.RadioButton24.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton25.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton25.Location = New System.Drawing.Point(555, 78)
        Me.RadioButton25.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton26.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton26.Location = New System.Drawing.Point(616, 78)
        Me.RadioButton26.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton27.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton27.Location = New System.Drawing.Point(677, 78)
        Me.RadioButton27.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton28.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton28.Location = New System.Drawing.Point(738, 78)
        Me.RadioButton28.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton29.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton29.Location = New System.Drawing.Point(799, 78)
        Me.RadioButton29.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton30.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton30.Location = New System.Drawing.Point(860, 78)
        Me.RadioButton30.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton31.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton31.Location = New System.Drawing.Point(6, 137)
        Me.RadioButton31.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton32.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton32.Location = New System.Drawing.Point(67, 137)
        Me.RadioButton32.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton33.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton33.Location = New System.Drawing.Point(128, 137)
        Me.RadioButton33.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton34.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton34.Location = New System.Drawing.Point(189, 137)
        Me.RadioButton34.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton35.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton35.Location = New System.Drawing.Point(250, 137)
        Me.RadioButton35.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton36.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton36.Location = New System.Drawing.Point(311, 137)
        Me.RadioButton36.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton37.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton37.Location = New System.Drawing.Point(372, 137)
        Me.RadioButton37.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton38.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton38.Location = New System.Drawing.Point(433, 137)
        Me.RadioButton38.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton38.Name = "RadioButton38"
        Me.RadioButton39.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton39.Location = New System.Drawing.Point(494, 137)
        Me.RadioButton39.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton39.Name = "RadioButton39"
        Me.RadioButton40.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton40.Location = New System.Drawing.Point(555, 137)
        Me.RadioButton40.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton40.Name = "RadioButton40"
        Me.RadioButton41.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton41.Location = New System.Drawing.Point(616, 137)
        Me.RadioButton41.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton41.Name = "RadioButton41"
        Me.RadioButton42.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton42.Location = New System.Drawing.Point(677, 137)
        Me.RadioButton42.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton42.Name = "RadioButton42"
        Me.RadioButton43.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton43.Location = New System.Drawing.Point(738, 137)
        Me.RadioButton43.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton43.Name = "RadioButton43"
        Me.RadioButton44.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton44.Location = New System.Drawing.Point(799, 137)
        Me.RadioButton44.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton44.Name = "RadioButton44"
        Me.RadioButton45.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton45.Location = New System.Drawing.Point(860, 137)
        Me.RadioButton45.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton45.Name = "RadioButton45"
        Me.RadioButton46.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton46.Location = New System.Drawing.Point(6, 196)
        Me.RadioButton46.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton46.Name = "RadioButton46"
        Me.RadioButton47.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton47.Location = New System.Drawing.Point(67, 196)
        Me.RadioButton47.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton47.Name = "RadioButton47"
        Me.RadioButton48.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton48.Location = New System.Drawing.Point(128, 196)
        Me.RadioButton48.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton48.Name = "RadioButton48"
        Me.RadioButton49.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton49.Location = New System.Drawing.Point(189, 196)
        Me.RadioButton49.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton49.Name = "RadioButton49"
        Me.RadioButton50.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton50.Location = New System.Drawing.Point(250, 196)
        Me.RadioButton50.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton50.Name = "RadioButton50"
        Me.RadioButton51.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton51.Location = New System.Drawing.Point(311, 196)
        Me.RadioButton51.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton51.Name = "RadioButton51"
        Me.RadioButton52.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton52.Location = New System.Drawing.Point(372, 196)
        Me.RadioButton52.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton52.Name = "RadioButton52"
        Me.RadioButton53.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton53.Location = New System.Drawing.Point(433, 196)
        Me.RadioButton53.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton53.Name = "RadioButton53"
        Me.RadioButton54.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton54.Location = New System.Drawing.Point(494, 196)
        Me.RadioButton54.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton54.Name = "RadioButton54"
        Me.RadioButton55.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton55.Location = New System.Drawing.Point(555, 196)
        Me.RadioButton55.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton55.Name = "RadioButton55"
        Me.RadioButton56.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton56.Location = New System.Drawing.Point(616, 196)
        Me.RadioButton56.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton56.Name = "RadioButton56"
        Me.RadioButton57.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton57.Location = New System.Drawing.Point(677, 196)
        Me.RadioButton57.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton57.Name = "RadioButton57"
        Me.RadioButton58.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton58.Location = New System.Drawing.Point(738, 196)
        Me.RadioButton58.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton58.Name = "RadioButton58"
        Me.RadioButton59.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton59.Location = New System.Drawing.Point(799, 196)
        Me.RadioButton59.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton59.Name = "RadioButton59"
        Me.RadioButton60.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton60.Location = New System.Drawing.Point(860, 196)
        Me.RadioButton60.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton60.Name = "RadioButton60"
        Me.RadioButton61.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton61.Location = New System.Drawing.Point(6, 255)
        Me.RadioButton61.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton61.Name = "RadioButton61"
        Me.RadioButton62.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton62.Location = New System.Drawing.Point(67, 255)
        Me.RadioButton62.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton62.Name = "RadioButton62"
        Me.RadioButton63.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton63.Location = New System.Drawing.Point(128, 255)
        Me.RadioButton63.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton63.Name = "RadioButton63"
        Me.RadioButton64.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton64.Location = New System.Drawing.Point(189, 255)
        Me.RadioButton64.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton64.Name = "RadioButton64"
        Me.RadioButton65.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton65.Location = New System.Drawing.Point(250, 255)
        Me.RadioButton65.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton65.Name = "RadioButton65"
        Me.RadioButton66.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton66.Location = New System.Drawing.Point(311, 255)
        Me.RadioButton66.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton66.Name = "RadioButton66"
        Me.RadioButton67.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton67.Location = New System.Drawing.Point(372, 255)
        Me.RadioButton67.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton67.Name = "RadioButton67"
        Me.RadioButton68.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton68.Location = New System.Drawing.Point(433, 255)
        Me.RadioButton68.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton68.Name = "RadioButton68"
        Me.RadioButton69.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton69.Location = New System.Drawing.Point(494, 255)
        Me.RadioButton69.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton69.Name = "RadioButton69"
        Me.RadioButton70.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton70.Location = New System.Drawing.Point(555, 255)
        Me.RadioButton70.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton70.Name = "RadioButton70"
        Me.RadioButton71.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton71.Location = New System.Drawing.Point(616, 255)
        Me.RadioButton71.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton71.Name = "RadioButton71"
        Me.RadioButton72.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton72.Location = New System.Drawing.Point(677, 255)
        Me.RadioButton72.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton72.Name = "RadioButton72"
        Me.RadioButton73.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton73.Location = New System.Drawing.Point(738, 255)
        Me.RadioButton73.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton73.Name = "RadioButton73"
        Me.RadioButton74.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton74.Location = New System.Drawing.Point(799, 255)
        Me.RadioButton74.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton74.Name = "RadioButton74"
        Me.RadioButton75.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton75.Location = New System.Drawing.Point(860, 255)
        Me.RadioButton75.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton75.Name = "RadioButton75"
        Me.RadioButton76.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton76.Location = New System.Drawing.Point(6, 314)
        Me.RadioButton76.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton76.Name = "RadioButton76"
        Me.RadioButton77.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton77.Location = New System.Drawing.Point(67, 314)
        Me.RadioButton77.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton77.Name = "RadioButton77"
        Me.RadioButton78.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton78.Location = New System.Drawing.Point(128, 314)
        Me.RadioButton78.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton78.Name = "RadioButton78"
        Me.RadioButton79.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton79.Location = New System.Drawing.Point(189, 314)
        Me.RadioButton79.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton79.Name = "RadioButton79"
        Me.RadioButton80.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton80.Location = New System.Drawing.Point(250, 314)
        Me.RadioButton80.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton80.Name = "RadioButton80"
        Me.RadioButton81.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton81.Location = New System.Drawing.Point(311, 314)
        Me.RadioButton81.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton81.Name = "RadioButton81"
        Me.RadioButton82.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton82.Location = New System.Drawing.Point(372, 314)
        Me.RadioButton82.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton82.Name = "RadioButton82"
        Me.RadioButton83.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton83.Location = New System.Drawing.Point(433, 314)
        Me.RadioButton83.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton83.Name = "RadioButton83"
        Me.RadioButton84.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton84.Location = New System.Drawing.Point(494, 314)
        Me.RadioButton84.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton84.Name = "RadioButton84"
        Me.RadioButton85.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton85.Location = New System.Drawing.Point(555, 314)
        Me.RadioButton85.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton85.Name = "RadioButton85"
        Me.RadioButton86.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton86.Location = New System.Drawing.Point(616, 314)
        Me.RadioButton86.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton86.Name = "RadioButton86"
        Me.RadioButton87.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton87.Location = New System.Drawing.Point(677, 314)
        Me.RadioButton87.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton87.Name = "RadioButton87"
        Me.RadioButton88.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton88.Location = New System.Drawing.Point(738, 314)
        Me.RadioButton88.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton88.Name = "RadioButton88"
        Me.RadioButton89.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton89.Location = New System.Drawing.Point(799, 314)
        Me.RadioButton89.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton89.Name = "RadioButton89"
        Me.RadioButton90.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton90.Location = New System.Drawing.Point(860, 314)
        Me.RadioButton90.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton90.Name = "RadioButton90"
        Me.RadioButton91.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton91.Location = New System.Drawing.Point(6, 373)
        Me.RadioButton91.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton91.Name = "RadioButton91"
        Me.RadioButton92.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton92.Location = New System.Drawing.Point(67, 373)
        Me.RadioButton92.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton92.Name = "RadioButton92"
        Me.RadioButton93.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton93.Location = New System.Drawing.Point(128, 373)
        Me.RadioButton93.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton93.Name = "RadioButton93"
        Me.RadioButton94.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton94.Location = New System.Drawing.Point(189, 373)
        Me.RadioButton94.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton94.Name = "RadioButton94"
        Me.RadioButton95.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton95.Location = New System.Drawing.Point(250, 373)
        Me.RadioButton95.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton95.Name = "RadioButton95"
        Me.RadioButton96.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton96.Location = New System.Drawing.Point(311, 373)
        Me.RadioButton96.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton96.Name = "RadioButton96"
        Me.RadioButton97.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton97.Location = New System.Drawing.Point(372, 373)
        Me.RadioButton97.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton97.Name = "RadioButton97"
        Me.RadioButton98.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton98.Location = New System.Drawing.Point(433, 373)
        Me.RadioButton98.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton98.Name = "RadioButton98"
        Me.RadioButton99.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton99.Location = New System.Drawing.Point(494, 373)
        Me.RadioButton99.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton99.Name = "RadioButton99"
        Me.RadioButton100.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton100.Location = New System.Drawing.Point(555, 373)
        Me.RadioButton100.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton100.Name = "RadioButton100"
        Me.RadioButton101.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton101.Location = New System.Drawing.Point(616, 373)
        Me.RadioButton101.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton101.Name = "RadioButton101"
        Me.RadioButton102.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton102.Location = New System.Drawing.Point(677, 373)
        Me.RadioButton102.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton102.Name = "RadioButton102"
        Me.RadioButton103.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton103.Location = New System.Drawing.Point(738, 373)
        Me.RadioButton103.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton103.Name = "RadioButton103"
        Me.RadioButton104.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton104.Location = New System.Drawing.Point(799, 373)
        Me.RadioButton104.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton104.Name = "RadioButton104"
        Me.RadioButton105.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton105.Location = New System.Drawing.Point(860, 373)
        Me.RadioButton105.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton105.Name = "RadioButton105"
        Me.RadioButton106.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton106.Location = New System.Drawing.Point(6, 432)
        Me.RadioButton106.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton106.Name = "RadioButton106"
        Me.RadioButton107.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton107.Location = New System.Drawing.Point(67, 432)
        Me.RadioButton107.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton107.Name = "RadioButton107"
        Me.RadioButton108.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton108.Location = New System.Drawing.Point(128, 432)
        Me.RadioButton108.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton108.Name = "RadioButton108"
        Me.RadioButton109.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton109.Location = New System.Drawing.Point(189, 432)
        Me.RadioButton109.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton109.Name = "RadioButton109"
        Me.RadioButton110.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton110.Location = New System.Drawing.Point(250, 432)
        Me.RadioButton110.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton110.Name = "RadioButton110"
        Me.RadioButton111.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton111.Location = New System.Drawing.Point(311, 432)
        Me.RadioButton111.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton111.Name = "RadioButton111"
        Me.RadioButton112.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton112.Location = New System.Drawing.Point(372, 432)
        Me.RadioButton112.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton112.Name = "RadioButton112"
        Me.RadioButton113.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton113.Location = New System.Drawing.Point(433, 432)
        Me.RadioButton113.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton113.Name = "RadioButton113"
        Me.RadioButton114.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton114.Location = New System.Drawing.Point(494, 432)
        Me.RadioButton114.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton114.Name = "RadioButton114"
        Me.RadioButton115.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton115.Location = New System.Drawing.Point(555, 432)
        Me.RadioButton115.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton115.Name = "RadioButton115"
        Me.RadioButton116.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton116.Location = New System.Drawing.Point(616, 432)
        Me.RadioButton116.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton116.Name = "RadioButton116"
        Me.RadioButton117.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton117.Location = New System.Drawing.Point(677, 432)
        Me.RadioButton117.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton117.Name = "RadioButton117"
        Me.RadioButton118.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton118.Location = New System.Drawing.Point(738, 432)
        Me.RadioButton118.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton118.Name = "RadioButton118"
        Me.RadioButton119.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton119.Location = New System.Drawing.Point(799, 432)
        Me.RadioButton119.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton119.Name = "RadioButton119"
        Me.RadioButton120.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton120.Location = New System.Drawing.Point(860, 432)
        Me.RadioButton120.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton120.Name = "RadioButton120"
        Me.RadioButton121.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton121.Location = New System.Drawing.Point(6, 491)
        Me.RadioButton121.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton121.Name = "RadioButton121"
        Me.RadioButton122.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton122.Location = New System.Drawing.Point(67, 491)
        Me.RadioButton122.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton122.Name = "RadioButton122"
        Me.RadioButton123.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton123.Location = New System.Drawing.Point(128, 491)
        Me.RadioButton123.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton123.Name = "RadioButton123"
        Me.RadioButton124.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton124.Location = New System.Drawing.Point(189, 491)
        Me.RadioButton124.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton124.Name = "RadioButton124"
        Me.RadioButton125.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton125.Location = New System.Drawing.Point(250, 491)
        Me.RadioButton125.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton125.Name = "RadioButton125"
        Me.RadioButton126.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton126.Location = New System.Drawing.Point(311, 491)
        Me.RadioButton126.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton126.Name = "RadioButton126"
        Me.RadioButton127.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton127.Location = New System.Drawing.Point(372, 491)
        Me.RadioButton127.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton127.Name = "RadioButton127"
        Me.RadioButton128.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton128.Location = New System.Drawing.Point(433, 491)
        Me.RadioButton128.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton128.Name = "RadioButton128"
        Me.RadioButton129.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton129.Location = New System.Drawing.Point(494, 491)
        Me.RadioButton129.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton129.Name = "RadioButton129"
        Me.RadioButton130.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton130.Location = New System.Drawing.Point(555, 491)
        Me.RadioButton130.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton130.Name = "RadioButton130"
        Me.RadioButton131.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton131.Location = New System.Drawing.Point(616, 491)
        Me.RadioButton131.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton131.Name = "RadioButton131"
        Me.RadioButton132.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton132.Location = New System.Drawing.Point(677, 491)
        Me.RadioButton132.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton132.Name = "RadioButton132"
        Me.RadioButton133.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton133.Location = New System.Drawing.Point(738, 491)
        Me.RadioButton133.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton133.Name = "RadioButton133"
        Me.RadioButton134.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton134.Location = New System.Drawing.Point(799, 491)
        Me.RadioButton134.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton134.Name = "RadioButton134"
        Me.RadioButton135.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton135.Location = New System.Drawing.Point(860, 491)
        Me.RadioButton135.Size = New System.Drawing.Size(59, 57)
        Me.RadioButton135.Name = "RadioButton135"
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton1, Me.RadioButton2, Me.RadioButton3, Me.RadioButton4, Me.RadioButton5, Me.RadioButton6, Me.RadioButton7, Me.RadioButton8, Me.RadioButton9, Me.RadioButton10, Me.RadioButton11, Me.RadioButton12, Me.RadioButton13, Me.RadioButton14, Me.RadioButton15, Me.RadioButton16, Me.RadioButton17, Me.RadioButton18, Me.RadioButton19, Me.RadioButton20, Me.RadioButton21, Me.RadioButton22, Me.RadioButton23, Me.RadioButton24, Me.RadioButton25, Me.RadioButton26, Me.RadioButton27, Me.RadioButton28, Me.RadioButton29, Me.RadioButton30, Me.RadioButton31, Me.RadioButton32, Me.RadioButton33, Me.RadioButton34, Me.RadioButton35, Me.RadioButton36, Me.RadioButton37, Me.RadioButton38, Me.RadioButton39, Me.RadioButton40, Me.RadioButton41, Me.RadioButton42, Me.RadioButton43, Me.RadioButton44, Me.RadioButton45, Me.RadioButton46, Me.RadioButton47, Me.RadioButton48, Me.RadioButton49, Me.RadioButton50, Me.RadioButton51, Me.RadioButton52, Me.RadioButton53, Me.RadioButton54, Me.RadioButton55, Me.RadioButton56, Me.RadioButton57, Me.RadioButton58, Me.RadioButton59, Me.RadioButton60, Me.RadioButton61, Me.RadioButton62, Me.RadioButton63, Me.RadioButton64, Me.RadioButton65, Me.RadioButton66, Me.RadioButton67, Me.RadioButton68, Me.RadioButton69, Me.RadioButton70, Me.RadioButton71, Me.RadioButton72, Me.RadioButton73, Me.RadioButton74, Me.RadioButton75, Me.RadioButton76, Me.RadioButton77, Me.RadioButton78, Me.RadioButton79, Me.RadioButton80, Me.RadioButton81, Me.RadioButton82, Me.RadioButton83, Me.RadioButton84, Me.RadioButton85, Me.RadioButton86, Me.RadioButton87, Me.RadioButton88, Me.RadioButton89, Me.RadioButton90, Me.RadioButton91, Me.RadioButton92, Me.RadioButton93, Me.RadioButton94, Me.RadioButton95, Me.RadioButton96, Me.RadioButton97, Me.RadioButton98, Me.RadioButton99, Me.RadioButton100, Me.RadioButton101, Me.RadioButton102, Me.RadioButton103, Me.RadioButton104, Me.RadioButton105, Me.RadioButton106, Me.RadioButton107, Me.RadioButton108, Me.RadioButton109, Me.RadioButton110, Me.RadioButton111, Me.RadioButton112, Me.RadioButton113, Me.RadioButton114, Me.RadioButton115, Me.RadioButton116, Me.RadioButton117, Me.RadioButton118, Me.RadioButton119, Me.RadioButton120, Me.RadioButton121, Me.RadioButton122, Me.RadioButton123, Me.RadioButton124, Me.RadioButton125, Me.RadioButton126, Me.RadioButton127, Me.RadioButton128, Me.RadioButton129, Me.RadioButton130, Me.RadioButton131, Me.RadioButton132, Me.RadioButton133, Me.RadioButton134, Me.RadioButton135})
        Me.btnSpremi.Location = New System.Drawing.Point(320, 615)
        Me.btnSpremi.Size = New System.Drawing.Size(120, 40)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Text = "Spremi"
        Me.btnBriši.Location = New System.Drawing.Point(450, 615)
        Me.btnBriši.Size = New System.Drawing.Size(120, 40)
        Me.btnBriši.Name = "btnBriši"
        Me.btnBriši.Text = "Briši"
        Me.btnOdustani.Location = New System.Drawing.Point(1130, 615)
        Me.btnOdustani.Size = New System.Drawing.Size(120, 40)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Odustani"
        '
        'frmAutoBrzeTipke
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1262, 665)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cboMT, Me.Label2, Me.cboKasa, Me.Label3, Me.cboBrzeTipke, Me.btnPrikazi, Me.rbLayer1, Me.rbLayer2, Me.rbLayer3, Me.GroupBox1, Me.GroupBox2, Me.btnSpremi, Me.btnBriši, Me.btnOdustani})
        Me.Name = "frmAutoBrzeTipke"
        Me.Text = "Auto kreiranje brzih tipki"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
