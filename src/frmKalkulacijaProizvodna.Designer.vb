<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKalkulacijaProizvodna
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
        Me.chkUgo = New System.Windows.Forms.CheckBox
        Me.Controls.Add(Me.chkUgo)
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmKalkulacijaProizvodna"
        Me.Text = "Proizvodna kalkulacija"
    End Sub

    Friend WithEvents chkUgo As System.Windows.Forms.CheckBox
End Class
