' Backs up or restores the SQL Server database that the shared connection myConnection points to.
' On load, the database and server names are shown in two labels. Both buttons go through blank,
' which checks those labels, asks for a .bak file and builds a BACKUP or RESTORE statement for
' query to run. While a statement runs, the timer steps the progress bar; the bar is driven by the
' clock, not by the server.
Imports SmartOffice
Public Class frmBackupBaze
    Dim cmd As SqlClient.SqlCommand
    Dim dread As SqlClient.SqlDataReader

    Private Sub frmBackupBaze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblBaza.Text = myConnection.Database.ToString()
        lblServer.Text = myConnection.DataSource.ToString()
    End Sub

    ''' <summary>
    ''' Shows the status label and progress bar, then runs the statement. CommandTimeout 0 removes
    ''' the time limit, which matters because a large backup or restore can take a long time. On
    ''' failure the indicators are hidden and the error is shown. On success they stay visible until
    ''' Timer1_Tick takes the bar to 100.
    ''' </summary>
    Sub query(ByVal que As String)
        Try
            Timer1.Enabled = True
            lblStatus.Visible = True
            lblStatus.Text = MLString.ml_string(3610, "PRIČEKAJTE...")
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True
            ' Lets the label and bar repaint before ExecuteNonQuery blocks the UI thread.
            Application.DoEvents()
            cmd = New SqlClient.SqlCommand(que, myConnection)
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Timer1.Enabled = False
            lblStatus.Visible = False
            ProgressBar1.Visible = False
            Application.DoEvents()
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3611, "GREŠKA PRI BACKUP - RESTORE DB") + vbCrLf + vbCrLf + ex.Message & "", MLString.ml_string(3612, "BACKUP - RESTORE DB"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick adds 5, so a bar that starts at 0 reaches 100 and is hidden after 20 ticks.
        If ProgressBar1.Value = 100 Then
            Timer1.Enabled = False
            ProgressBar1.Visible = False
            Timer1.Enabled = False
            lblStatus.Visible = False
            ProgressBar1.Visible = False
            Application.DoEvents()
        Else
            ProgressBar1.Value = ProgressBar1.Value + 5
        End If
    End Sub

    Sub blank(ByVal str As String)
        ' The labels are filled from myConnection on load, so an empty label means the connection
        ' has no database or server name.
        If lblServer.Text = "" Or lblBaza.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3613, "Server ?, Baza ?"))
            Exit Sub
        End If
        If str = "backup" Then
            SaveFileDialog1.Filter = MLString.ml_string(3614, "backup datoteka (*.bak)|*.bak")
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.FileName = lblBaza.Text
            If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
                Dim target As String = SaveFileDialog1.FileName
                ' Doubling ] and ' keeps the names inside their delimiters. For example, the
                ' database a]b becomes [a]]b], and a path containing O'Brien becomes 'O''Brien'.
                query("backup database [" & lblBaza.Text.Replace("]", "]]") & "] to disk='" & target.Replace("'", "''") & "'")
            End If
            Exit Sub
        End If
        If str = "restore" Then
            OpenFileDialog1.Filter = MLString.ml_string(3614, "backup datoteka (*.bak)|*.bak")
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.RestoreDirectory = True
            If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
                ' The connection moves to master so that it is not using the database being
                ' restored. The Finally block returns the connection to that database afterwards.
                myConnection.ChangeDatabase("master")
                Try
                    query("RESTORE DATABASE [" & lblBaza.Text.Replace("]", "]]") & "] FROM disk='" & OpenFileDialog1.FileName.Replace("'", "''") & "'")
                Finally
                    myConnection.ChangeDatabase(lblBaza.Text)
                End Try
            End If
            Exit Sub
        End If
    End Sub

    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        blank("backup")
    End Sub

    Private Sub btnrestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        blank("restore")
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Applies the shared form colour and sets the localizer used for DevExpress dialog texts.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
