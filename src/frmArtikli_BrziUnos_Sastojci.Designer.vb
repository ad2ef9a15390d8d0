<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArtikli_BrziUnos_Sastojci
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
        Me.cboOdjel = New System.Windows.Forms.ComboBox
        Me.Controls.Add(Me.cboOdjel)
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmArtikli_BrziUnos_Sastojci"
        Me.Text = "Brzi unos sastojaka"
    End Sub

    Friend WithEvents cboOdjel As System.Windows.Forms.ComboBox
End Class
