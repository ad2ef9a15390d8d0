' Declares the controls of a DevExpress XtraForm marked with the DesignerGenerated attribute:
' DataGridView column objects, a GroupBox, a combo box, two NumericUpDown editors, three labels
' and one button. All of them are Friend WithEvents fields, so event handlers in the class can
' attach to them through Handles clauses. The only logic is the Dispose override, which releases
' the components container on explicit disposal and then always hands off to the base XtraForm
' disposal.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.Management
Imports System.Drawing.Printing


Imports DevExpress.XtraPrinting.Control

Imports SmartSRVConector


Imports System.Globalization.NumberStyles


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoyalityCard
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each column is its own object. Because these fields are WithEvents, assigning a different
    ''' column instance to one of them moves any Handles-bound handlers from the old instance to the
    ''' new one; assigning Nothing simply detaches them.
    ''' </summary>
    Friend WithEvents LoyKorID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VlasnikID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' grbLimiti is a GroupBox, a container whose child controls are moved, hidden and disabled
    ''' together with it, so toggling its Visible or Enabled state affects everything placed inside
    ''' it at once.
    ''' </summary>
    Friend WithEvents grbLimiti As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex as -1 when nothing is chosen, so code reading cboTipLimita
    ''' has to handle the case of no selection before using the selected item.
    ''' </summary>
    Friend WithEvents cboTipLimita As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A NumericUpDown keeps its Decimal Value clamped between its Minimum and Maximum, so
    ''' nudLimitM and nudLimitD never return values outside whatever range is configured for them.
    ''' </summary>
    Friend WithEvents nudLimitM As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLimitD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Kartica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoyCardID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DodatniPopustDana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KorisnikID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrupaID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LimitIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LimitTip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsGrupa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LimitIznosM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Korisnik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PTT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Adresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OIB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KorisnikOd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrijediDo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aktivan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RazlogNeaktivnosti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Napomena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserOrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumOrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserLast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumLast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DopustenaPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cjenik, Popust and the other DataGridViewCheckBoxColumn fields render boolean cell values as
    ''' check boxes, while the text box columns show values as text. Changing a column's declared
    ''' type therefore changes which cell values it can display and edit.
    ''' </summary>
    Friend WithEvents Cjenik As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Popust As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BrojCjenika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosPopusta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SviArtikli As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Promjena As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SkupljaBodove As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents RucniOdabir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UnosBrojKartice As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UnosIme As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UnosOsobniBroj As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UnosDrzava As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' Being declared WithEvents lets a Sub with Handles btn_LoySRVInfo.Click receive the button's
    ''' clicks without any explicit AddHandler call.
    ''' </summary>
    Friend WithEvents btn_LoySRVInfo As System.Windows.Forms.Button

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure base disposal still runs if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched. The container is Nothing when no components were ever added to
            ' it.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes every component registered in it, so anything
                ' added to components is released here in one step rather than one by one.
                components.Dispose()
            End If
        Finally
            ' This always runs last, so the base form releases its own handle and controls after
            ' the components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
