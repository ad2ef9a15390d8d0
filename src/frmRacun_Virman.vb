' Designer-generated half of a DevExpress XtraForm that declares its controls: two radio buttons,
' a check box, three numeric up-downs, three buttons and the columns of a grid, one of them a
' button column. Dispose frees the designer's component container and then lets the base form
' release everything else.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from the
            ' finalizer; the Nothing check is needed because the field is only declared here and
            ' may never be assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call comes last, so XtraForm frees its window handle and child controls
            ' after the container is gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the other half of the partial class attach to these controls
    ''' with Handles clauses.
    ''' </summary>
    Friend WithEvents rbPDV2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPDV1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkPP As System.Windows.Forms.CheckBox
    Friend WithEvents nudPPID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPPStopa As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIznosPP As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnUMR As System.Windows.Forms.Button
    ''' <summary>
    ''' These column fields let code reach grid cells through the column object rather than by a
    ''' name string.
    ''' </summary>
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RabatIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Marza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ambalaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Napomena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FakturnaCijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vrsta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PPStopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PPIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is a button column, not a text column; a click on one of its cells is raised by the
    ''' grid as CellContentClick, not by the column itself.
    ''' </summary>
    Friend WithEvents Umr As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btn_racun_iz_ponude As System.Windows.Forms.Button
    Friend WithEvents btn_ambalaza As System.Windows.Forms.Button

End Class
