' Partial Windows Forms class that declares the form's controls and its cleanup: many checkboxes,
' progress bars and labels, a few buttons, and two ADODB fields for a connection and a recordset.
' The constructor calls InitializeComponent, and Dispose releases the designer's component
' container before handing off to the base form. The fields are declared with WithEvents, so other
' parts of the class can attach handlers with Handles clauses.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must stay the first call, because any code added after it relies on the
    ''' control fields already being assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the component container throws.
        Try
            ' When disposing is False (finalizer path), managed objects are left alone. The
            ' Nothing check covers a form that never created a component container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs on both the explicit and the finalizer path, so the base form always releases
            ' its own window resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each checkbox below pairs by name with a label and a progress bar, for example chkRacuni
    ''' with lblRacuni.
    ''' </summary>
    Friend WithEvents chkCjenik As System.Windows.Forms.CheckBox
    Friend WithEvents chkOperateri As System.Windows.Forms.CheckBox
    Friend WithEvents chkOdjeli As System.Windows.Forms.CheckBox
    Friend WithEvents chkArtikli As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdresar As System.Windows.Forms.CheckBox
    Friend WithEvents chkRacuni As System.Windows.Forms.CheckBox
    Friend WithEvents chkInventure As System.Windows.Forms.CheckBox
    Friend WithEvents chkMedjuskl As System.Windows.Forms.CheckBox
    Friend WithEvents chkOtpisi As System.Windows.Forms.CheckBox
    Friend WithEvents chkPovrati As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrimke As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The progress bars are numbered 1 to 18, but they are not declared in numeric order;
    ''' ProgressBar6 appears further down. Match a bar to its checkbox by its designer layout, not
    ''' by its number.
    ''' </summary>
    Friend WithEvents ProgressBar14 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar13 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar12 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar11 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar10 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar9 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar8 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar7 As System.Windows.Forms.ProgressBar

    Friend WithEvents ProgressBar5 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar4 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnOdaberi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents lblRacuni As System.Windows.Forms.Label
    Friend WithEvents lblInventure As System.Windows.Forms.Label
    Friend WithEvents lblMedjuskl As System.Windows.Forms.Label
    Friend WithEvents lblOtpisi As System.Windows.Forms.Label
    Friend WithEvents lblPovrati As System.Windows.Forms.Label
    Friend WithEvents lblPrimke As System.Windows.Forms.Label
    Friend WithEvents lblMT As System.Windows.Forms.Label

    Friend WithEvents lblMenuDesigner As System.Windows.Forms.Label
    Friend WithEvents lblCjenik As System.Windows.Forms.Label
    Friend WithEvents lblOperateri As System.Windows.Forms.Label
    Friend WithEvents lblOdjeli As System.Windows.Forms.Label
    Friend WithEvents lblArtikli As System.Windows.Forms.Label
    Friend WithEvents lblAdresar As System.Windows.Forms.Label
    Friend WithEvents lblNormativi As System.Windows.Forms.Label
    Friend WithEvents ProgressBar15 As System.Windows.Forms.ProgressBar
    Friend WithEvents chkNormativi As System.Windows.Forms.CheckBox
    Friend WithEvents lblVrstePlacanja As System.Windows.Forms.Label
    Friend WithEvents ProgressBar6 As System.Windows.Forms.ProgressBar
    Friend WithEvents chkVrstePlacanja As System.Windows.Forms.CheckBox
    Friend WithEvents lblZapisnici As System.Windows.Forms.Label
    Friend WithEvents ProgressBar16 As System.Windows.Forms.ProgressBar
    Friend WithEvents chkZapisnici As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This checkbox and the chkTruncate fields that follow are separate options, each with its own
    ''' Checked state.
    ''' </summary>
    Friend WithEvents chkTruncate As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkKreirajKalk As System.Windows.Forms.CheckBox
    Friend WithEvents btnOdznaciSve As System.Windows.Forms.Button
    Friend WithEvents btnOznaciSve As System.Windows.Forms.Button
    Friend WithEvents ProgressBar17 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblKalk As System.Windows.Forms.Label
    Friend WithEvents lblKalkVP As System.Windows.Forms.Label
    Friend WithEvents ProgressBar18 As System.Windows.Forms.ProgressBar
    Friend WithEvents chkKreirajVPKalk As System.Windows.Forms.CheckBox
    Friend WithEvents chkTruncateKalk As System.Windows.Forms.CheckBox
    Friend WithEvents chkTruncatePrimke As System.Windows.Forms.CheckBox
    Friend WithEvents chkTruncateZapisnici As System.Windows.Forms.CheckBox
    Friend WithEvents chkTruncateInv As System.Windows.Forms.CheckBox
    Friend WithEvents chkTruncateMS As System.Windows.Forms.CheckBox
    Friend WithEvents chkTruncateOtpisi As System.Windows.Forms.CheckBox
    Friend WithEvents chkTruncatePovrati As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim at class level makes these fields Private. They stay Nothing until some member assigns
    ''' them, and they are not part of the components container.
    ''' </summary>
    Dim cnAccess As ADODB.Connection
    Dim rsAccess As ADODB.Recordset
End Class
