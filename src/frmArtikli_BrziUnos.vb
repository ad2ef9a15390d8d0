' Designer-maintained half of a DevExpress XtraForm that declares its child controls as fields and
' releases its component container on disposal. The fields cover text boxes, a combo box, check
' boxes, a picture box, an open-file dialog, a data grid with named text columns, and a mix of
' WinForms and DevExpress buttons. Code elsewhere in the partial class reaches these controls
' through the fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArtikli_BrziUnos
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's Dispose still runs, releasing the window handle
        ' and child controls, even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched, so the container is only disposed on an explicit
            ' Dispose; it can also be Nothing when the form holds no container-tracked components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods declared with Handles on these fields attach automatically,
    ''' and assigning a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnKopirajNormativ As System.Windows.Forms.Button
    Friend WithEvents cboVrsta As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrisiSliku As System.Windows.Forms.Button
    Friend WithEvents lblSlika As System.Windows.Forms.Label
    Friend WithEvents btnSlike As System.Windows.Forms.Button
    Friend WithEvents chkSlike As System.Windows.Forms.CheckBox
    Friend WithEvents picKasa As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dgvOpcije As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Each grid column is held as its own field so code can address it by name instead of by
    ''' column index.
    ''' </summary>
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkObavezneOpcije As System.Windows.Forms.CheckBox
    Friend WithEvents chkArtiklKaoPoruka As System.Windows.Forms.CheckBox
    Friend WithEvents IDGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Opcije As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSifra As System.Windows.Forms.TextBox
    Friend WithEvents lblSifra As System.Windows.Forms.Label
    Friend WithEvents IDSastojka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Normativ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idNormG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idNormS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOdustani As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSpremi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPosalji As DevExpress.XtraEditors.SimpleButton

End Class
