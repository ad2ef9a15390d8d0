' Declares the controls of a DevExpress XtraForm partial class, together with its Dispose override
' and one private Long field. The controls include grid text columns, a combo box, numeric up-down
' and text box fields, mapping buttons and several check boxes. Each control field is WithEvents,
' so any Handles clause in the class binds to that control's events, and assigning a new control
' to the field moves those handlers to it.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmArtikliTrg
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the component container throws.
        Try
            ' disposing is False when the call comes from a finalizer, and then managed objects
            ' must not be touched; components stays Nothing when no component was ever added to
            ' it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the form's window handle and its child controls, so it must
            ' run on both the disposing and the finalizer path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being Friend, these fields can be read and reassigned by any code in the same assembly, not
    ''' only by this form.
    ''' </summary>
    Friend WithEvents IDDrzave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Drzava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivKasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnGlavniEan As System.Windows.Forms.Button
    Friend WithEvents cboTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents lbltemplate As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents grd_mapiranja As System.Windows.Forms.DataGridView
    Friend WithEvents nudIdMapiranja As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUdioJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cboPartner As System.Windows.Forms.ComboBox
    Friend WithEvents txtJMJPartner As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtNazivpartner As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtIDpartner As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents btn_brisi_mapiranje As System.Windows.Forms.Button
    Friend WithEvents btn_spremi_mapiranje As System.Windows.Forms.Button
    Friend WithEvents btn_novo_mapiranje As System.Windows.Forms.Button
    Friend WithEvents id_artikla_mapiranje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_artikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iddobavljac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivTvrtke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_artikladob As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv_artikladob As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents udio_jmj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents jmj_artikla_dob As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkPrepaid As System.Windows.Forms.CheckBox
    Friend WithEvents chkPOVRAT As System.Windows.Forms.CheckBox
    Friend WithEvents chkBON As System.Windows.Forms.CheckBox
    Friend WithEvents cbOpasnaTvar As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cboFinTroskovi As System.Windows.Forms.ComboBox
    Friend WithEvents chkAmbalaza As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' A class-level Dim is Private, so only members of this class share IDArtikla; it holds 0
    ''' until assigned.
    ''' </summary>
    Dim IDArtikla As Long

    'Vrsta artikla

End Class
