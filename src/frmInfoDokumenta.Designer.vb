<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoDokumenta
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoDokumenta))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDatumOrg = New System.Windows.Forms.Label()
        Me.lblUserOrg = New System.Windows.Forms.Label()
        Me.lblDatumZaklj = New System.Windows.Forms.Label()
        Me.lblUserZaklj = New System.Windows.Forms.Label()
        Me.lblUserLast = New System.Windows.Forms.Label()
        Me.lblDatumLast = New System.Windows.Forms.Label()
        Me.lblUserStorno = New System.Windows.Forms.Label()
        Me.lblDatumStorno = New System.Windows.Forms.Label()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Name = "Label8"
        '
        'lblDatumOrg
        '
        Me.lblDatumOrg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDatumOrg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblDatumOrg, "lblDatumOrg")
        Me.lblDatumOrg.Name = "lblDatumOrg"
        '
        'lblUserOrg
        '
        Me.lblUserOrg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserOrg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblUserOrg, "lblUserOrg")
        Me.lblUserOrg.Name = "lblUserOrg"
        '
        'lblDatumZaklj
        '
        Me.lblDatumZaklj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDatumZaklj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblDatumZaklj, "lblDatumZaklj")
        Me.lblDatumZaklj.Name = "lblDatumZaklj"
        '
        'lblUserZaklj
        '
        Me.lblUserZaklj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserZaklj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblUserZaklj, "lblUserZaklj")
        Me.lblUserZaklj.Name = "lblUserZaklj"
        '
        'lblUserLast
        '
        Me.lblUserLast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserLast.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblUserLast, "lblUserLast")
        Me.lblUserLast.Name = "lblUserLast"
        '
        'lblDatumLast
        '
        Me.lblDatumLast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDatumLast.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblDatumLast, "lblDatumLast")
        Me.lblDatumLast.Name = "lblDatumLast"
        '
        'lblUserStorno
        '
        Me.lblUserStorno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserStorno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblUserStorno, "lblUserStorno")
        Me.lblUserStorno.Name = "lblUserStorno"
        '
        'lblDatumStorno
        '
        Me.lblDatumStorno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDatumStorno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblDatumStorno, "lblDatumStorno")
        Me.lblDatumStorno.Name = "lblDatumStorno"
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmInfoDokumenta
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.lblUserStorno)
        Me.Controls.Add(Me.lblDatumStorno)
        Me.Controls.Add(Me.lblUserLast)
        Me.Controls.Add(Me.lblDatumLast)
        Me.Controls.Add(Me.lblUserZaklj)
        Me.Controls.Add(Me.lblDatumZaklj)
        Me.Controls.Add(Me.lblUserOrg)
        Me.Controls.Add(Me.lblDatumOrg)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmInfoDokumenta"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDatumOrg As System.Windows.Forms.Label
    Friend WithEvents lblUserOrg As System.Windows.Forms.Label
    Friend WithEvents lblDatumZaklj As System.Windows.Forms.Label
    Friend WithEvents lblUserZaklj As System.Windows.Forms.Label
    Friend WithEvents lblUserLast As System.Windows.Forms.Label
    Friend WithEvents lblDatumLast As System.Windows.Forms.Label
    Friend WithEvents lblUserStorno As System.Windows.Forms.Label
    Friend WithEvents lblDatumStorno As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
