' Designer-side partial of a DevExpress XtraForm. It declares the form's controls as Friend
' WithEvents fields: text columns for a data grid, numeric input boxes, labels, buttons, a
' two-page tab control with a second grid, and a country combo box. It also holds one private
' DataTable. Dispose releases the designer's component container before letting the base form tear
' down the rest.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Grid text columns. Because they are WithEvents, a Handles clause in another part of this
    ''' partial class can bind to their events. Friend lets code elsewhere in the assembly reach
    ''' them directly.
    ''' </summary>
    Friend WithEvents Marza_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ambalaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FakturnaCijena_Valuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RBTOsnovni_Valuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC_Valuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Carina_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Carina_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trosarina_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trosarina_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZavisniTrosak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' NumericUpDown inputs. Each one limits its value to its own Minimum, Maximum and
    ''' DecimalPlaces settings, which are configured outside this declaration.
    ''' </summary>
    Friend WithEvents nudUKNC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudNCValuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudNC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nudVPC_Valuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMPC_Valuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudAmbalaza_Valuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPDV_Valuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMarza_Valuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTrosak_Valuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTrosarina_Valuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCarina_Valuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZadnjaMPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblZaliha As System.Windows.Forms.Label
    Friend WithEvents lblZalihaTXT As System.Windows.Forms.Label
    Friend WithEvents btnDeklaracije As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Second grid, with three declared text columns (IDDrzave, Drzava, MPC2). It sits alongside
    ''' cboDrzava, nudMPC2 and the btnSpremi2 and btnBrisi2 buttons.
    ''' </summary>
    Friend WithEvents dgvMPCDrzave As System.Windows.Forms.DataGridView
    Friend WithEvents IDDrzave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Drzava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSpremi2 As System.Windows.Forms.Button
    Friend WithEvents cboDrzava As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents nudMPC2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents btnBrisi2 As System.Windows.Forms.Button
    Friend WithEvents lblValuta As System.Windows.Forms.Label
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents btnTecajDrzave As System.Windows.Forms.Button

    ''' <summary>
    ''' Plain field with no WithEvents, so no Handles clause can target it. It stays Nothing until
    ''' other code assigns it.
    ''' </summary>
    Private dtTroskovi As DataTable

    ''' <summary>
    ''' The debugger steps over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees the base cleanup runs even if disposing the container
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, so other managed objects
            ' are left alone. The container can also be Nothing if nothing was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form destroys its window handle and disposes its child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
