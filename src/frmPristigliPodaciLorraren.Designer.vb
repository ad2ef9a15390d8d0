<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPristigliPodaciLorraren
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnAdresar As System.Windows.Forms.Button
    Friend WithEvents btnOdjeli As System.Windows.Forms.Button
    Friend WithEvents btnMT As System.Windows.Forms.Button
    Friend WithEvents btnBrivovik As System.Windows.Forms.Button
    Friend WithEvents btnOperateri As System.Windows.Forms.Button
    Friend WithEvents btnArtikli As System.Windows.Forms.Button
    Friend WithEvents btnCjenik As System.Windows.Forms.Button
    Friend WithEvents btnVrstePlacanja As System.Windows.Forms.Button
    Friend WithEvents btnPotvrdi As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUgoPrimke As System.Windows.Forms.Button
    Friend WithEvents btnTrgPrimke As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPromet As System.Windows.Forms.Button
    Friend WithEvents btnInventure As System.Windows.Forms.Button
    Friend WithEvents btnPovrati As System.Windows.Forms.Button
    Friend WithEvents pbTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents lblpb As System.Windows.Forms.Label
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnJedMjere As System.Windows.Forms.Button
    Friend WithEvents btnAkcije As System.Windows.Forms.Button
    Friend WithEvents lblpbNaziv As System.Windows.Forms.Label
    Friend WithEvents pbAzuriranje As System.Windows.Forms.ProgressBar
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents btnNarudzbe As System.Windows.Forms.Button
    Friend WithEvents chkPartneri As System.Windows.Forms.CheckBox
    Friend WithEvents chkAkcije As System.Windows.Forms.CheckBox
    Friend WithEvents chkJMJ As System.Windows.Forms.CheckBox
    Friend WithEvents chkVrstePlacanja As System.Windows.Forms.CheckBox
    Friend WithEvents chkCjenik As System.Windows.Forms.CheckBox
    Friend WithEvents chkArtikli As System.Windows.Forms.CheckBox
    Friend WithEvents chkOperateri As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrivovik As System.Windows.Forms.CheckBox
    Friend WithEvents chkMT As System.Windows.Forms.CheckBox
    Friend WithEvents chkOdjeli As System.Windows.Forms.CheckBox
    Friend WithEvents chkOznaciSve As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrisanje As System.Windows.Forms.Button
    Friend WithEvents btnNarudzbe101 As System.Windows.Forms.Button
    Friend WithEvents btnNarudzbeOstalo As System.Windows.Forms.Button

End Class
