Partial Class frmImportAccess
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportAccess))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnOpcije1 = New System.Windows.Forms.Button
        Me.txtLokacijaAccess = New System.Windows.Forms.TextBox
        Me.dlg1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkTruncateZapisnici = New System.Windows.Forms.CheckBox
        Me.chkTruncateInv = New System.Windows.Forms.CheckBox
        Me.chkTruncateMS = New System.Windows.Forms.CheckBox
        Me.chkTruncateOtpisi = New System.Windows.Forms.CheckBox
        Me.chkTruncatePovrati = New System.Windows.Forms.CheckBox
        Me.chkTruncatePrimke = New System.Windows.Forms.CheckBox
        Me.chkTruncateKalk = New System.Windows.Forms.CheckBox
        Me.lblKalkVP = New System.Windows.Forms.Label
        Me.ProgressBar18 = New System.Windows.Forms.ProgressBar
        Me.chkKreirajVPKalk = New System.Windows.Forms.CheckBox
        Me.lblKalk = New System.Windows.Forms.Label
        Me.ProgressBar17 = New System.Windows.Forms.ProgressBar
        Me.chkKreirajKalk = New System.Windows.Forms.CheckBox
        Me.chkTruncate = New System.Windows.Forms.CheckBox
        Me.lblZapisnici = New System.Windows.Forms.Label
        Me.lblVrstePlacanja = New System.Windows.Forms.Label
        Me.ProgressBar16 = New System.Windows.Forms.ProgressBar
        Me.chkZapisnici = New System.Windows.Forms.CheckBox
        Me.ProgressBar6 = New System.Windows.Forms.ProgressBar
        Me.chkVrstePlacanja = New System.Windows.Forms.CheckBox
        Me.lblNormativi = New System.Windows.Forms.Label
        Me.ProgressBar15 = New System.Windows.Forms.ProgressBar
        Me.chkNormativi = New System.Windows.Forms.CheckBox
        Me.lblRacuni = New System.Windows.Forms.Label
        Me.lblInventure = New System.Windows.Forms.Label
        Me.lblMedjuskl = New System.Windows.Forms.Label
        Me.lblOtpisi = New System.Windows.Forms.Label
        Me.lblPovrati = New System.Windows.Forms.Label
        Me.lblPrimke = New System.Windows.Forms.Label
        Me.lblMT = New System.Windows.Forms.Label
        Me.lblMenuDesigner = New System.Windows.Forms.Label
        Me.lblCjenik = New System.Windows.Forms.Label
        Me.lblOperateri = New System.Windows.Forms.Label
        Me.lblOdjeli = New System.Windows.Forms.Label
        Me.lblArtikli = New System.Windows.Forms.Label
        Me.lblAdresar = New System.Windows.Forms.Label
        Me.ProgressBar14 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar13 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar12 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar11 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar10 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar9 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar8 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar7 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar5 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar4 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar3 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.chkRacuni = New System.Windows.Forms.CheckBox
        Me.chkInventure = New System.Windows.Forms.CheckBox
        Me.chkMedjuskl = New System.Windows.Forms.CheckBox
        Me.chkOtpisi = New System.Windows.Forms.CheckBox
        Me.chkPovrati = New System.Windows.Forms.CheckBox
        Me.chkPrimke = New System.Windows.Forms.CheckBox
        Me.chkMjestaTroška = New System.Windows.Forms.CheckBox
        Me.chkMenuDesigner = New System.Windows.Forms.CheckBox
        Me.chkCjenik = New System.Windows.Forms.CheckBox
        Me.chkOperateri = New System.Windows.Forms.CheckBox
        Me.chkOdjeli = New System.Windows.Forms.CheckBox
        Me.chkArtikli = New System.Windows.Forms.CheckBox
        Me.chkAdresar = New System.Windows.Forms.CheckBox
        Me.btnOdaberi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnOdznaciSve = New System.Windows.Forms.Button
        Me.btnOznaciSve = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnOpcije1)
        Me.GroupBox1.Controls.Add(Me.txtLokacijaAccess)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnOpcije1
        '
        Me.btnOpcije1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOpcije1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpcije1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOpcije1.Image = My.Resources.Resources.search_16x16
        resources.ApplyResources(Me.btnOpcije1, "btnOpcije1")
        Me.btnOpcije1.Name = "btnOpcije1"
        Me.btnOpcije1.TabStop = False
        Me.btnOpcije1.UseVisualStyleBackColor = True
        '
        'txtLokacijaAccess
        '
        resources.ApplyResources(Me.txtLokacijaAccess, "txtLokacijaAccess")
        Me.txtLokacijaAccess.Name = "txtLokacijaAccess"
        '
        'dlg1
        '
        Me.dlg1.DefaultExt = "mdb; accdb"
        resources.ApplyResources(Me.dlg1, "dlg1")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.chkTruncateZapisnici)
        Me.GroupBox2.Controls.Add(Me.chkTruncateInv)
        Me.GroupBox2.Controls.Add(Me.chkTruncateMS)
        Me.GroupBox2.Controls.Add(Me.chkTruncateOtpisi)
        Me.GroupBox2.Controls.Add(Me.chkTruncatePovrati)
        Me.GroupBox2.Controls.Add(Me.chkTruncatePrimke)
        Me.GroupBox2.Controls.Add(Me.chkTruncateKalk)
        Me.GroupBox2.Controls.Add(Me.lblKalkVP)
        Me.GroupBox2.Controls.Add(Me.ProgressBar18)
        Me.GroupBox2.Controls.Add(Me.chkKreirajVPKalk)
        Me.GroupBox2.Controls.Add(Me.lblKalk)
        Me.GroupBox2.Controls.Add(Me.ProgressBar17)
        Me.GroupBox2.Controls.Add(Me.chkKreirajKalk)
        Me.GroupBox2.Controls.Add(Me.chkTruncate)
        Me.GroupBox2.Controls.Add(Me.lblZapisnici)
        Me.GroupBox2.Controls.Add(Me.lblVrstePlacanja)
        Me.GroupBox2.Controls.Add(Me.ProgressBar16)
        Me.GroupBox2.Controls.Add(Me.chkZapisnici)
        Me.GroupBox2.Controls.Add(Me.ProgressBar6)
        Me.GroupBox2.Controls.Add(Me.chkVrstePlacanja)
        Me.GroupBox2.Controls.Add(Me.lblNormativi)
        Me.GroupBox2.Controls.Add(Me.ProgressBar15)
        Me.GroupBox2.Controls.Add(Me.chkNormativi)
        Me.GroupBox2.Controls.Add(Me.lblRacuni)
        Me.GroupBox2.Controls.Add(Me.lblInventure)
        Me.GroupBox2.Controls.Add(Me.lblMedjuskl)
        Me.GroupBox2.Controls.Add(Me.lblOtpisi)
        Me.GroupBox2.Controls.Add(Me.lblPovrati)
        Me.GroupBox2.Controls.Add(Me.lblPrimke)
        Me.GroupBox2.Controls.Add(Me.lblMT)
        Me.GroupBox2.Controls.Add(Me.lblMenuDesigner)
        Me.GroupBox2.Controls.Add(Me.lblCjenik)
        Me.GroupBox2.Controls.Add(Me.lblOperateri)
        Me.GroupBox2.Controls.Add(Me.lblOdjeli)
        Me.GroupBox2.Controls.Add(Me.lblArtikli)
        Me.GroupBox2.Controls.Add(Me.lblAdresar)
        Me.GroupBox2.Controls.Add(Me.ProgressBar14)
        Me.GroupBox2.Controls.Add(Me.ProgressBar13)
        Me.GroupBox2.Controls.Add(Me.ProgressBar12)
        Me.GroupBox2.Controls.Add(Me.ProgressBar11)
        Me.GroupBox2.Controls.Add(Me.ProgressBar10)
        Me.GroupBox2.Controls.Add(Me.ProgressBar9)
        Me.GroupBox2.Controls.Add(Me.ProgressBar8)
        Me.GroupBox2.Controls.Add(Me.ProgressBar7)
        Me.GroupBox2.Controls.Add(Me.ProgressBar5)
        Me.GroupBox2.Controls.Add(Me.ProgressBar4)
        Me.GroupBox2.Controls.Add(Me.ProgressBar3)
        Me.GroupBox2.Controls.Add(Me.ProgressBar2)
        Me.GroupBox2.Controls.Add(Me.ProgressBar1)
        Me.GroupBox2.Controls.Add(Me.chkRacuni)
        Me.GroupBox2.Controls.Add(Me.chkInventure)
        Me.GroupBox2.Controls.Add(Me.chkMedjuskl)
        Me.GroupBox2.Controls.Add(Me.chkOtpisi)
        Me.GroupBox2.Controls.Add(Me.chkPovrati)
        Me.GroupBox2.Controls.Add(Me.chkPrimke)
        Me.GroupBox2.Controls.Add(Me.chkMjestaTroška)
        Me.GroupBox2.Controls.Add(Me.chkMenuDesigner)
        Me.GroupBox2.Controls.Add(Me.chkCjenik)
        Me.GroupBox2.Controls.Add(Me.chkOperateri)
        Me.GroupBox2.Controls.Add(Me.chkOdjeli)
        Me.GroupBox2.Controls.Add(Me.chkArtikli)
        Me.GroupBox2.Controls.Add(Me.chkAdresar)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkTruncateZapisnici
        '
        resources.ApplyResources(Me.chkTruncateZapisnici, "chkTruncateZapisnici")
        Me.chkTruncateZapisnici.ForeColor = System.Drawing.Color.White
        Me.chkTruncateZapisnici.Name = "chkTruncateZapisnici"
        Me.chkTruncateZapisnici.UseVisualStyleBackColor = True
        '
        'chkTruncateInv
        '
        resources.ApplyResources(Me.chkTruncateInv, "chkTruncateInv")
        Me.chkTruncateInv.ForeColor = System.Drawing.Color.White
        Me.chkTruncateInv.Name = "chkTruncateInv"
        Me.chkTruncateInv.UseVisualStyleBackColor = True
        '
        'chkTruncateMS
        '
        resources.ApplyResources(Me.chkTruncateMS, "chkTruncateMS")
        Me.chkTruncateMS.ForeColor = System.Drawing.Color.White
        Me.chkTruncateMS.Name = "chkTruncateMS"
        Me.chkTruncateMS.UseVisualStyleBackColor = True
        '
        'chkTruncateOtpisi
        '
        resources.ApplyResources(Me.chkTruncateOtpisi, "chkTruncateOtpisi")
        Me.chkTruncateOtpisi.ForeColor = System.Drawing.Color.White
        Me.chkTruncateOtpisi.Name = "chkTruncateOtpisi"
        Me.chkTruncateOtpisi.UseVisualStyleBackColor = True
        '
        'chkTruncatePovrati
        '
        resources.ApplyResources(Me.chkTruncatePovrati, "chkTruncatePovrati")
        Me.chkTruncatePovrati.ForeColor = System.Drawing.Color.White
        Me.chkTruncatePovrati.Name = "chkTruncatePovrati"
        Me.chkTruncatePovrati.UseVisualStyleBackColor = True
        '
        'chkTruncatePrimke
        '
        resources.ApplyResources(Me.chkTruncatePrimke, "chkTruncatePrimke")
        Me.chkTruncatePrimke.ForeColor = System.Drawing.Color.White
        Me.chkTruncatePrimke.Name = "chkTruncatePrimke"
        Me.chkTruncatePrimke.UseVisualStyleBackColor = True
        '
        'chkTruncateKalk
        '
        resources.ApplyResources(Me.chkTruncateKalk, "chkTruncateKalk")
        Me.chkTruncateKalk.ForeColor = System.Drawing.Color.White
        Me.chkTruncateKalk.Name = "chkTruncateKalk"
        Me.chkTruncateKalk.UseVisualStyleBackColor = True
        '
        'lblKalkVP
        '
        resources.ApplyResources(Me.lblKalkVP, "lblKalkVP")
        Me.lblKalkVP.ForeColor = System.Drawing.Color.White
        Me.lblKalkVP.Name = "lblKalkVP"
        '
        'ProgressBar18
        '
        resources.ApplyResources(Me.ProgressBar18, "ProgressBar18")
        Me.ProgressBar18.Name = "ProgressBar18"
        '
        'chkKreirajVPKalk
        '
        resources.ApplyResources(Me.chkKreirajVPKalk, "chkKreirajVPKalk")
        Me.chkKreirajVPKalk.Name = "chkKreirajVPKalk"
        Me.chkKreirajVPKalk.UseVisualStyleBackColor = True
        '
        'lblKalk
        '
        resources.ApplyResources(Me.lblKalk, "lblKalk")
        Me.lblKalk.ForeColor = System.Drawing.Color.White
        Me.lblKalk.Name = "lblKalk"
        '
        'ProgressBar17
        '
        resources.ApplyResources(Me.ProgressBar17, "ProgressBar17")
        Me.ProgressBar17.Name = "ProgressBar17"
        '
        'chkKreirajKalk
        '
        resources.ApplyResources(Me.chkKreirajKalk, "chkKreirajKalk")
        Me.chkKreirajKalk.Name = "chkKreirajKalk"
        Me.chkKreirajKalk.UseVisualStyleBackColor = True
        '
        'chkTruncate
        '
        resources.ApplyResources(Me.chkTruncate, "chkTruncate")
        Me.chkTruncate.ForeColor = System.Drawing.Color.White
        Me.chkTruncate.Name = "chkTruncate"
        Me.chkTruncate.UseVisualStyleBackColor = True
        '
        'lblZapisnici
        '
        resources.ApplyResources(Me.lblZapisnici, "lblZapisnici")
        Me.lblZapisnici.ForeColor = System.Drawing.Color.White
        Me.lblZapisnici.Name = "lblZapisnici"
        '
        'lblVrstePlacanja
        '
        resources.ApplyResources(Me.lblVrstePlacanja, "lblVrstePlacanja")
        Me.lblVrstePlacanja.ForeColor = System.Drawing.Color.White
        Me.lblVrstePlacanja.Name = "lblVrstePlacanja"
        '
        'ProgressBar16
        '
        resources.ApplyResources(Me.ProgressBar16, "ProgressBar16")
        Me.ProgressBar16.Name = "ProgressBar16"
        '
        'chkZapisnici
        '
        resources.ApplyResources(Me.chkZapisnici, "chkZapisnici")
        Me.chkZapisnici.ForeColor = System.Drawing.Color.White
        Me.chkZapisnici.Name = "chkZapisnici"
        Me.chkZapisnici.UseVisualStyleBackColor = True
        '
        'ProgressBar6
        '
        resources.ApplyResources(Me.ProgressBar6, "ProgressBar6")
        Me.ProgressBar6.Name = "ProgressBar6"
        '
        'chkVrstePlacanja
        '
        resources.ApplyResources(Me.chkVrstePlacanja, "chkVrstePlacanja")
        Me.chkVrstePlacanja.ForeColor = System.Drawing.Color.White
        Me.chkVrstePlacanja.Name = "chkVrstePlacanja"
        Me.chkVrstePlacanja.UseVisualStyleBackColor = True
        '
        'lblNormativi
        '
        resources.ApplyResources(Me.lblNormativi, "lblNormativi")
        Me.lblNormativi.ForeColor = System.Drawing.Color.White
        Me.lblNormativi.Name = "lblNormativi"
        '
        'ProgressBar15
        '
        resources.ApplyResources(Me.ProgressBar15, "ProgressBar15")
        Me.ProgressBar15.Name = "ProgressBar15"
        '
        'chkNormativi
        '
        resources.ApplyResources(Me.chkNormativi, "chkNormativi")
        Me.chkNormativi.ForeColor = System.Drawing.Color.White
        Me.chkNormativi.Name = "chkNormativi"
        Me.chkNormativi.UseVisualStyleBackColor = True
        '
        'lblRacuni
        '
        resources.ApplyResources(Me.lblRacuni, "lblRacuni")
        Me.lblRacuni.ForeColor = System.Drawing.Color.White
        Me.lblRacuni.Name = "lblRacuni"
        '
        'lblInventure
        '
        resources.ApplyResources(Me.lblInventure, "lblInventure")
        Me.lblInventure.ForeColor = System.Drawing.Color.White
        Me.lblInventure.Name = "lblInventure"
        '
        'lblMedjuskl
        '
        resources.ApplyResources(Me.lblMedjuskl, "lblMedjuskl")
        Me.lblMedjuskl.ForeColor = System.Drawing.Color.White
        Me.lblMedjuskl.Name = "lblMedjuskl"
        '
        'lblOtpisi
        '
        resources.ApplyResources(Me.lblOtpisi, "lblOtpisi")
        Me.lblOtpisi.ForeColor = System.Drawing.Color.White
        Me.lblOtpisi.Name = "lblOtpisi"
        '
        'lblPovrati
        '
        resources.ApplyResources(Me.lblPovrati, "lblPovrati")
        Me.lblPovrati.ForeColor = System.Drawing.Color.White
        Me.lblPovrati.Name = "lblPovrati"
        '
        'lblPrimke
        '
        resources.ApplyResources(Me.lblPrimke, "lblPrimke")
        Me.lblPrimke.ForeColor = System.Drawing.Color.White
        Me.lblPrimke.Name = "lblPrimke"
        '
        'lblMT
        '
        resources.ApplyResources(Me.lblMT, "lblMT")
        Me.lblMT.ForeColor = System.Drawing.Color.White
        Me.lblMT.Name = "lblMT"
        '
        'lblMenuDesigner
        '
        resources.ApplyResources(Me.lblMenuDesigner, "lblMenuDesigner")
        Me.lblMenuDesigner.ForeColor = System.Drawing.Color.White
        Me.lblMenuDesigner.Name = "lblMenuDesigner"
        '
        'lblCjenik
        '
        resources.ApplyResources(Me.lblCjenik, "lblCjenik")
        Me.lblCjenik.ForeColor = System.Drawing.Color.White
        Me.lblCjenik.Name = "lblCjenik"
        '
        'lblOperateri
        '
        resources.ApplyResources(Me.lblOperateri, "lblOperateri")
        Me.lblOperateri.ForeColor = System.Drawing.Color.White
        Me.lblOperateri.Name = "lblOperateri"
        '
        'lblOdjeli
        '
        resources.ApplyResources(Me.lblOdjeli, "lblOdjeli")
        Me.lblOdjeli.ForeColor = System.Drawing.Color.White
        Me.lblOdjeli.Name = "lblOdjeli"
        '
        'lblArtikli
        '
        resources.ApplyResources(Me.lblArtikli, "lblArtikli")
        Me.lblArtikli.ForeColor = System.Drawing.Color.White
        Me.lblArtikli.Name = "lblArtikli"
        '
        'lblAdresar
        '
        resources.ApplyResources(Me.lblAdresar, "lblAdresar")
        Me.lblAdresar.ForeColor = System.Drawing.Color.White
        Me.lblAdresar.Name = "lblAdresar"
        '
        'ProgressBar14
        '
        resources.ApplyResources(Me.ProgressBar14, "ProgressBar14")
        Me.ProgressBar14.Name = "ProgressBar14"
        '
        'ProgressBar13
        '
        resources.ApplyResources(Me.ProgressBar13, "ProgressBar13")
        Me.ProgressBar13.Name = "ProgressBar13"
        '
        'ProgressBar12
        '
        resources.ApplyResources(Me.ProgressBar12, "ProgressBar12")
        Me.ProgressBar12.Name = "ProgressBar12"
        '
        'ProgressBar11
        '
        resources.ApplyResources(Me.ProgressBar11, "ProgressBar11")
        Me.ProgressBar11.Name = "ProgressBar11"
        '
        'ProgressBar10
        '
        resources.ApplyResources(Me.ProgressBar10, "ProgressBar10")
        Me.ProgressBar10.Name = "ProgressBar10"
        '
        'ProgressBar9
        '
        resources.ApplyResources(Me.ProgressBar9, "ProgressBar9")
        Me.ProgressBar9.Name = "ProgressBar9"
        '
        'ProgressBar8
        '
        resources.ApplyResources(Me.ProgressBar8, "ProgressBar8")
        Me.ProgressBar8.Name = "ProgressBar8"
        '
        'ProgressBar7
        '
        resources.ApplyResources(Me.ProgressBar7, "ProgressBar7")
        Me.ProgressBar7.Name = "ProgressBar7"
        '
        'ProgressBar5
        '
        resources.ApplyResources(Me.ProgressBar5, "ProgressBar5")
        Me.ProgressBar5.Name = "ProgressBar5"
        '
        'ProgressBar4
        '
        resources.ApplyResources(Me.ProgressBar4, "ProgressBar4")
        Me.ProgressBar4.Name = "ProgressBar4"
        '
        'ProgressBar3
        '
        resources.ApplyResources(Me.ProgressBar3, "ProgressBar3")
        Me.ProgressBar3.Name = "ProgressBar3"
        '
        'ProgressBar2
        '
        resources.ApplyResources(Me.ProgressBar2, "ProgressBar2")
        Me.ProgressBar2.Name = "ProgressBar2"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'chkRacuni
        '
        resources.ApplyResources(Me.chkRacuni, "chkRacuni")
        Me.chkRacuni.ForeColor = System.Drawing.Color.White
        Me.chkRacuni.Name = "chkRacuni"
        Me.chkRacuni.UseVisualStyleBackColor = True
        '
        'chkInventure
        '
        resources.ApplyResources(Me.chkInventure, "chkInventure")
        Me.chkInventure.ForeColor = System.Drawing.Color.White
        Me.chkInventure.Name = "chkInventure"
        Me.chkInventure.UseVisualStyleBackColor = True
        '
        'chkMedjuskl
        '
        resources.ApplyResources(Me.chkMedjuskl, "chkMedjuskl")
        Me.chkMedjuskl.ForeColor = System.Drawing.Color.White
        Me.chkMedjuskl.Name = "chkMedjuskl"
        Me.chkMedjuskl.UseVisualStyleBackColor = True
        '
        'chkOtpisi
        '
        resources.ApplyResources(Me.chkOtpisi, "chkOtpisi")
        Me.chkOtpisi.ForeColor = System.Drawing.Color.White
        Me.chkOtpisi.Name = "chkOtpisi"
        Me.chkOtpisi.UseVisualStyleBackColor = True
        '
        'chkPovrati
        '
        resources.ApplyResources(Me.chkPovrati, "chkPovrati")
        Me.chkPovrati.ForeColor = System.Drawing.Color.White
        Me.chkPovrati.Name = "chkPovrati"
        Me.chkPovrati.UseVisualStyleBackColor = True
        '
        'chkPrimke
        '
        resources.ApplyResources(Me.chkPrimke, "chkPrimke")
        Me.chkPrimke.ForeColor = System.Drawing.Color.White
        Me.chkPrimke.Name = "chkPrimke"
        Me.chkPrimke.UseVisualStyleBackColor = True
        '
        'chkMjestaTroška
        '
        resources.ApplyResources(Me.chkMjestaTroška, "chkMjestaTroška")
        Me.chkMjestaTroška.ForeColor = System.Drawing.Color.White
        Me.chkMjestaTroška.Name = "chkMjestaTroška"
        Me.chkMjestaTroška.UseVisualStyleBackColor = True
        '
        'chkMenuDesigner
        '
        resources.ApplyResources(Me.chkMenuDesigner, "chkMenuDesigner")
        Me.chkMenuDesigner.ForeColor = System.Drawing.Color.White
        Me.chkMenuDesigner.Name = "chkMenuDesigner"
        Me.chkMenuDesigner.UseVisualStyleBackColor = True
        '
        'chkCjenik
        '
        resources.ApplyResources(Me.chkCjenik, "chkCjenik")
        Me.chkCjenik.ForeColor = System.Drawing.Color.White
        Me.chkCjenik.Name = "chkCjenik"
        Me.chkCjenik.UseVisualStyleBackColor = True
        '
        'chkOperateri
        '
        resources.ApplyResources(Me.chkOperateri, "chkOperateri")
        Me.chkOperateri.ForeColor = System.Drawing.Color.White
        Me.chkOperateri.Name = "chkOperateri"
        Me.chkOperateri.UseVisualStyleBackColor = True
        '
        'chkOdjeli
        '
        resources.ApplyResources(Me.chkOdjeli, "chkOdjeli")
        Me.chkOdjeli.ForeColor = System.Drawing.Color.White
        Me.chkOdjeli.Name = "chkOdjeli"
        Me.chkOdjeli.UseVisualStyleBackColor = True
        '
        'chkArtikli
        '
        resources.ApplyResources(Me.chkArtikli, "chkArtikli")
        Me.chkArtikli.ForeColor = System.Drawing.Color.White
        Me.chkArtikli.Name = "chkArtikli"
        Me.chkArtikli.UseVisualStyleBackColor = True
        '
        'chkAdresar
        '
        resources.ApplyResources(Me.chkAdresar, "chkAdresar")
        Me.chkAdresar.ForeColor = System.Drawing.Color.White
        Me.chkAdresar.Name = "chkAdresar"
        Me.chkAdresar.UseVisualStyleBackColor = True
        '
        'btnOdaberi
        '
        Me.btnOdaberi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdaberi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdaberi.Image = My.Resources.Resources.options_32x32
        resources.ApplyResources(Me.btnOdaberi, "btnOdaberi")
        Me.btnOdaberi.Name = "btnOdaberi"
        Me.btnOdaberi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Image = My.Resources.Resources.close_32x32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnOdznaciSve
        '
        Me.btnOdznaciSve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdznaciSve.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdznaciSve.Image = My.Resources.Resources.remove_file
        resources.ApplyResources(Me.btnOdznaciSve, "btnOdznaciSve")
        Me.btnOdznaciSve.Name = "btnOdznaciSve"
        Me.btnOdznaciSve.TabStop = False
        Me.btnOdznaciSve.UseVisualStyleBackColor = True
        '
        'btnOznaciSve
        '
        Me.btnOznaciSve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOznaciSve.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOznaciSve.Image = My.Resources.Resources.first_page
        resources.ApplyResources(Me.btnOznaciSve, "btnOznaciSve")
        Me.btnOznaciSve.Name = "btnOznaciSve"
        Me.btnOznaciSve.TabStop = False
        Me.btnOznaciSve.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.ForeColor = System.Drawing.Color.White
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'frmImportAccess
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.btnOdznaciSve)
        Me.Controls.Add(Me.btnOznaciSve)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnOdaberi)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportAccess"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLokacijaAccess As System.Windows.Forms.TextBox
    Friend WithEvents btnOpcije1 As System.Windows.Forms.Button
    Friend WithEvents dlg1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMjestaTroška As System.Windows.Forms.CheckBox
    Friend WithEvents chkMenuDesigner As System.Windows.Forms.CheckBox

End Class
