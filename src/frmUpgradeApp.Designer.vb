<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpgradeApp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpgradeApp))
        Me.btnNadogradnja = New System.Windows.Forms.Button()
        Me.btnKraj = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAdminUser = New System.Windows.Forms.Label()
        Me.lblAdminPwd = New System.Windows.Forms.Label()
        Me.chkDomena = New System.Windows.Forms.CheckBox()
        Me.lblDomenaNaziv = New System.Windows.Forms.Label()
        Me.lblUpdatePath = New System.Windows.Forms.Label()
        Me.lblIDLicence = New System.Windows.Forms.Label()
        Me.txtObavijest = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnNadogradnja
        '
        Me.btnNadogradnja.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNadogradnja.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnNadogradnja, "btnNadogradnja")
        Me.btnNadogradnja.Image = My.Resources.Resources.gear_run
        Me.btnNadogradnja.Name = "btnNadogradnja"
        Me.btnNadogradnja.TabStop = False
        Me.btnNadogradnja.UseVisualStyleBackColor = True
        '
        'btnKraj
        '
        Me.btnKraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKraj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnKraj, "btnKraj")
        Me.btnKraj.Image = My.Resources.Resources.gear_stop
        Me.btnKraj.Name = "btnKraj"
        Me.btnKraj.TabStop = False
        Me.btnKraj.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'lblAdminUser
        '
        resources.ApplyResources(Me.lblAdminUser, "lblAdminUser")
        Me.lblAdminUser.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblAdminUser.Name = "lblAdminUser"
        '
        'lblAdminPwd
        '
        resources.ApplyResources(Me.lblAdminPwd, "lblAdminPwd")
        Me.lblAdminPwd.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblAdminPwd.Name = "lblAdminPwd"
        '
        'chkDomena
        '
        resources.ApplyResources(Me.chkDomena, "chkDomena")
        Me.chkDomena.ForeColor = System.Drawing.Color.MidnightBlue
        Me.chkDomena.Name = "chkDomena"
        Me.chkDomena.UseVisualStyleBackColor = True
        '
        'lblDomenaNaziv
        '
        resources.ApplyResources(Me.lblDomenaNaziv, "lblDomenaNaziv")
        Me.lblDomenaNaziv.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblDomenaNaziv.Name = "lblDomenaNaziv"
        '
        'lblUpdatePath
        '
        resources.ApplyResources(Me.lblUpdatePath, "lblUpdatePath")
        Me.lblUpdatePath.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblUpdatePath.Name = "lblUpdatePath"
        '
        'lblIDLicence
        '
        resources.ApplyResources(Me.lblIDLicence, "lblIDLicence")
        Me.lblIDLicence.ForeColor = System.Drawing.Color.White
        Me.lblIDLicence.Name = "lblIDLicence"
        '
        'txtObavijest
        '
        Me.txtObavijest.BackColor = System.Drawing.Color.LightSlateGray
        resources.ApplyResources(Me.txtObavijest, "txtObavijest")
        Me.txtObavijest.ForeColor = System.Drawing.Color.White
        Me.txtObavijest.Name = "txtObavijest"
        Me.txtObavijest.TabStop = False
        '
        'frmUpgradeApp
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.txtObavijest)
        Me.Controls.Add(Me.lblIDLicence)
        Me.Controls.Add(Me.lblUpdatePath)
        Me.Controls.Add(Me.lblDomenaNaziv)
        Me.Controls.Add(Me.chkDomena)
        Me.Controls.Add(Me.lblAdminPwd)
        Me.Controls.Add(Me.lblAdminUser)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnNadogradnja)
        Me.Controls.Add(Me.btnKraj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmUpgradeApp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNadogradnja As System.Windows.Forms.Button
    Friend WithEvents btnKraj As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAdminUser As System.Windows.Forms.Label
    Friend WithEvents lblAdminPwd As System.Windows.Forms.Label
    Friend WithEvents chkDomena As System.Windows.Forms.CheckBox
    Friend WithEvents lblDomenaNaziv As System.Windows.Forms.Label
    Friend WithEvents lblUpdatePath As System.Windows.Forms.Label
    Friend WithEvents lblIDLicence As System.Windows.Forms.Label
    Friend WithEvents txtObavijest As System.Windows.Forms.TextBox
End Class
