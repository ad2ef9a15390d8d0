<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDirektnaKomunikacija
    Inherits DevExpress.XtraEditors.XtraForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpPodaci = New System.Windows.Forms.GroupBox()
        Me.chkJMJ = New System.Windows.Forms.CheckBox()
        Me.chkOdjeli = New System.Windows.Forms.CheckBox()
        Me.chkIdentifikatori = New System.Windows.Forms.CheckBox()
        Me.chkPOSPrinteri = New System.Windows.Forms.CheckBox()
        Me.chkPregledi = New System.Windows.Forms.CheckBox()
        Me.chkPorezi = New System.Windows.Forms.CheckBox()
        Me.chkArtikli = New System.Windows.Forms.CheckBox()
        Me.chkCjenik = New System.Windows.Forms.CheckBox()
        Me.chkNormativi = New System.Windows.Forms.CheckBox()
        Me.chkAdresar = New System.Windows.Forms.CheckBox()
        Me.chkMT = New System.Windows.Forms.CheckBox()
        Me.chkBrivovik = New System.Windows.Forms.CheckBox()
        Me.chkOperateri = New System.Windows.Forms.CheckBox()
        Me.chkVrstePlacanja = New System.Windows.Forms.CheckBox()
        Me.chkOdaberiSveBrivovik = New System.Windows.Forms.CheckBox()
        Me.btnPosalji = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpPodaci
        '
        Me.grpPodaci.Location = New System.Drawing.Point(12, 8)
        Me.grpPodaci.Size = New System.Drawing.Size(300, 540)
        Me.grpPodaci.Name = "grpPodaci"
        Me.grpPodaci.Text = "Podaci za slanje"
        '
        'chkJMJ
        '
        Me.chkJMJ.Location = New System.Drawing.Point(24, 30)
        Me.chkJMJ.Size = New System.Drawing.Size(270, 20)
        Me.chkJMJ.Name = "chkJMJ"
        Me.chkJMJ.Text = "Jedinične mjere"
        Me.chkJMJ.UseVisualStyleBackColor = True
        '
        'chkOdjeli
        '
        Me.chkOdjeli.Location = New System.Drawing.Point(24, 54)
        Me.chkOdjeli.Size = New System.Drawing.Size(270, 20)
        Me.chkOdjeli.Name = "chkOdjeli"
        Me.chkOdjeli.Text = "Odjeli"
        Me.chkOdjeli.UseVisualStyleBackColor = True
        '
        'chkIdentifikatori
        '
        Me.chkIdentifikatori.Location = New System.Drawing.Point(24, 78)
        Me.chkIdentifikatori.Size = New System.Drawing.Size(270, 20)
        Me.chkIdentifikatori.Name = "chkIdentifikatori"
        Me.chkIdentifikatori.Text = "Identifikatori"
        Me.chkIdentifikatori.UseVisualStyleBackColor = True
        '
        'chkPOSPrinteri
        '
        Me.chkPOSPrinteri.Location = New System.Drawing.Point(24, 102)
        Me.chkPOSPrinteri.Size = New System.Drawing.Size(270, 20)
        Me.chkPOSPrinteri.Name = "chkPOSPrinteri"
        Me.chkPOSPrinteri.Text = "POS printeri"
        Me.chkPOSPrinteri.UseVisualStyleBackColor = True
        '
        'chkPregledi
        '
        Me.chkPregledi.Location = New System.Drawing.Point(24, 126)
        Me.chkPregledi.Size = New System.Drawing.Size(270, 20)
        Me.chkPregledi.Name = "chkPregledi"
        Me.chkPregledi.Text = "Pregledi"
        Me.chkPregledi.UseVisualStyleBackColor = True
        '
        'chkPorezi
        '
        Me.chkPorezi.Location = New System.Drawing.Point(24, 150)
        Me.chkPorezi.Size = New System.Drawing.Size(270, 20)
        Me.chkPorezi.Name = "chkPorezi"
        Me.chkPorezi.Text = "Porezi"
        Me.chkPorezi.UseVisualStyleBackColor = True
        '
        'chkArtikli
        '
        Me.chkArtikli.Location = New System.Drawing.Point(24, 174)
        Me.chkArtikli.Size = New System.Drawing.Size(270, 20)
        Me.chkArtikli.Name = "chkArtikli"
        Me.chkArtikli.Text = "Artikli"
        Me.chkArtikli.UseVisualStyleBackColor = True
        '
        'chkCjenik
        '
        Me.chkCjenik.Location = New System.Drawing.Point(24, 198)
        Me.chkCjenik.Size = New System.Drawing.Size(270, 20)
        Me.chkCjenik.Name = "chkCjenik"
        Me.chkCjenik.Text = "Cjenik"
        Me.chkCjenik.UseVisualStyleBackColor = True
        '
        'chkNormativi
        '
        Me.chkNormativi.Location = New System.Drawing.Point(24, 222)
        Me.chkNormativi.Size = New System.Drawing.Size(270, 20)
        Me.chkNormativi.Name = "chkNormativi"
        Me.chkNormativi.Text = "Normativi"
        Me.chkNormativi.UseVisualStyleBackColor = True
        '
        'chkAdresar
        '
        Me.chkAdresar.Location = New System.Drawing.Point(24, 246)
        Me.chkAdresar.Size = New System.Drawing.Size(270, 20)
        Me.chkAdresar.Name = "chkAdresar"
        Me.chkAdresar.Text = "Adresar"
        Me.chkAdresar.UseVisualStyleBackColor = True
        '
        'chkMT
        '
        Me.chkMT.Location = New System.Drawing.Point(24, 270)
        Me.chkMT.Size = New System.Drawing.Size(270, 20)
        Me.chkMT.Name = "chkMT"
        Me.chkMT.Text = "Mjesta troška"
        Me.chkMT.UseVisualStyleBackColor = True
        '
        'chkBrivovik
        '
        Me.chkBrivovik.Location = New System.Drawing.Point(24, 294)
        Me.chkBrivovik.Size = New System.Drawing.Size(270, 20)
        Me.chkBrivovik.Name = "chkBrivovik"
        Me.chkBrivovik.Text = "Kase"
        Me.chkBrivovik.UseVisualStyleBackColor = True
        '
        'chkOperateri
        '
        Me.chkOperateri.Location = New System.Drawing.Point(24, 318)
        Me.chkOperateri.Size = New System.Drawing.Size(270, 20)
        Me.chkOperateri.Name = "chkOperateri"
        Me.chkOperateri.Text = "Operateri"
        Me.chkOperateri.UseVisualStyleBackColor = True
        '
        'chkVrstePlacanja
        '
        Me.chkVrstePlacanja.Location = New System.Drawing.Point(24, 342)
        Me.chkVrstePlacanja.Size = New System.Drawing.Size(270, 20)
        Me.chkVrstePlacanja.Name = "chkVrstePlacanja"
        Me.chkVrstePlacanja.Text = "Vrste plaćanja"
        Me.chkVrstePlacanja.UseVisualStyleBackColor = True
        '
        'chkOdaberiSveBrivovik
        '
        Me.chkOdaberiSveBrivovik.Location = New System.Drawing.Point(324, 12)
        Me.chkOdaberiSveBrivovik.Size = New System.Drawing.Size(300, 20)
        Me.chkOdaberiSveBrivovik.Name = "chkOdaberiSveBrivovik"
        Me.chkOdaberiSveBrivovik.Text = "Odaberi sve udaljene lokacije"
        Me.chkOdaberiSveBrivovik.UseVisualStyleBackColor = True
        '
        'btnPosalji
        '
        Me.btnPosalji.Location = New System.Drawing.Point(690, 8)
        Me.btnPosalji.Size = New System.Drawing.Size(95, 28)
        Me.btnPosalji.Name = "btnPosalji"
        Me.btnPosalji.Text = "Pošalji"
        Me.btnPosalji.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(790, 8)
        Me.btnOdustani.Size = New System.Drawing.Size(95, 28)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Odustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(324, 44)
        Me.dgv.Size = New System.Drawing.Size(564, 504)
        Me.dgv.Name = "dgv"
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        '
        'frmDirektnaKomunikacija
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnPosalji)
        Me.Controls.Add(Me.chkOdaberiSveBrivovik)
        Me.Controls.Add(Me.chkVrstePlacanja)
        Me.Controls.Add(Me.chkOperateri)
        Me.Controls.Add(Me.chkBrivovik)
        Me.Controls.Add(Me.chkMT)
        Me.Controls.Add(Me.chkAdresar)
        Me.Controls.Add(Me.chkNormativi)
        Me.Controls.Add(Me.chkCjenik)
        Me.Controls.Add(Me.chkArtikli)
        Me.Controls.Add(Me.chkPorezi)
        Me.Controls.Add(Me.chkPregledi)
        Me.Controls.Add(Me.chkPOSPrinteri)
        Me.Controls.Add(Me.chkIdentifikatori)
        Me.Controls.Add(Me.chkOdjeli)
        Me.Controls.Add(Me.chkJMJ)
        Me.Controls.Add(Me.grpPodaci)
        Me.Name = "frmDirektnaKomunikacija"
        Me.Text = "DIREKTNA KOMUNIKACIJA"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents grpPodaci As System.Windows.Forms.GroupBox
    Friend WithEvents chkJMJ As System.Windows.Forms.CheckBox
    Friend WithEvents chkOdjeli As System.Windows.Forms.CheckBox
    Friend WithEvents chkIdentifikatori As System.Windows.Forms.CheckBox
    Friend WithEvents chkPOSPrinteri As System.Windows.Forms.CheckBox
    Friend WithEvents chkPregledi As System.Windows.Forms.CheckBox
    Friend WithEvents chkPorezi As System.Windows.Forms.CheckBox
    Friend WithEvents chkArtikli As System.Windows.Forms.CheckBox
    Friend WithEvents chkCjenik As System.Windows.Forms.CheckBox
    Friend WithEvents chkNormativi As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdresar As System.Windows.Forms.CheckBox
    Friend WithEvents chkMT As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrivovik As System.Windows.Forms.CheckBox
    Friend WithEvents chkOperateri As System.Windows.Forms.CheckBox
    Friend WithEvents chkVrstePlacanja As System.Windows.Forms.CheckBox
    Friend WithEvents chkOdaberiSveBrivovik As System.Windows.Forms.CheckBox
    Friend WithEvents btnPosalji As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
End Class
