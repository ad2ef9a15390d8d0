<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventuraUnosUGO
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.cboPriprema = New System.Windows.Forms.ComboBox
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.cboPriprema)
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmInventuraUnosUGO"
        Me.Text = "Inventura UGO"
    End Sub

    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents cboPriprema As System.Windows.Forms.ComboBox
End Class
