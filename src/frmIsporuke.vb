' Partial form class that declares the form's controls, including numeric, date, combo and text
' inputs, a grid with twelve text columns, one button and a set of labels, as WithEvents fields,
' and frees the components container on disposal. Dispose releases that container only on an
' explicit dispose and then always passes control to the base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIsporuke
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base cleanup runs even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects are
            ' left alone; components stays Nothing when no component was added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs on both the explicit and the finalizer path, so the base form always releases
            ' its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers with Handles clauses bind to these controls, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents nudTecaj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboDrzava As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents nudZavisniTrosak As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtRegistracija As System.Windows.Forms.TextBox
    Friend WithEvents nudTezina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudBrojKoleta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid's twelve columns are declared as fields below so code can reach each one by name.
    ''' </summary>
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOpis As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Godina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Broj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Opis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Registracija As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trosak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tecaj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojKoleta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tezina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Drzava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Being WithEvents, its Click can be handled through a Handles clause on this field.
    ''' </summary>
    Friend WithEvents btn_prilogRN As System.Windows.Forms.Button
    Friend WithEvents lbl_zavtr As System.Windows.Forms.Label

End Class
