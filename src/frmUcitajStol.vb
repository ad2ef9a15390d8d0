''' <summary>
''' Loads a new table picture into PlanStolovaSlike: the picture of the free table (SlikaPrazan)
''' and of the occupied one (SlikaPun) are needed, the locked (SlikaLock) and offered
''' (SlikaPonuda) ones may be left out. frmLayout then browses and places them.
''' </summary>
Public Class frmUcitajStol

    ' The bytes of each chosen file, kept as read so the stored picture keeps its format.
    Private mPrazan As Byte() = Nothing
    Private mPun As Byte() = Nothing
    Private mLock As Byte() = Nothing
    Private mPonuda As Byte() = Nothing

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmUcitajStol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for a picture file and shows it; returns its bytes, or the old ones when cancelled.
    ''' </summary>
    Private Function OdaberiSliku(ByVal pic As PictureBox, ByVal stara As Byte()) As Byte()
        Using ofd As New OpenFileDialog
            ofd.Title = MLString.ml_string(4394, "Odaberite sliku")
            ofd.Filter = MLString.ml_string(3457, "slike (*.jpg;*.gif;*.png)|*.jpg;*.gif;*.png") & "|bmp (*.bmp)|*.bmp"
            If ofd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return stara
            Try
                Dim bytes As Byte() = IO.File.ReadAllBytes(ofd.FileName)
                ' The copy in memory keeps the file free once it is shown.
                pic.Image = Image.FromStream(New IO.MemoryStream(bytes))
                Return bytes
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return stara
            End Try
        End Using
    End Function

    Private Sub btnPrazan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrazan.Click
        mPrazan = OdaberiSliku(picPrazan, mPrazan)
    End Sub

    Private Sub btnPun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPun.Click
        mPun = OdaberiSliku(picPun, mPun)
    End Sub

    Private Sub btnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock.Click
        mLock = OdaberiSliku(picLock, mLock)
    End Sub

    Private Sub btnPonuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPonuda.Click
        mPonuda = OdaberiSliku(picPonuda, mPonuda)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If mPrazan Is Nothing Or mPun Is Nothing Then
            Poruka(MLString.ml_string(4454, "SLIKA STOLA NIJE ODABRANA"))
            Exit Sub
        End If
        Try
            Dim cmd As New SqlClient.SqlCommand("INSERT INTO PlanStolovaSlike (SlikaPrazan, SlikaPun, SlikaLock, SlikaPonuda) VALUES (@SlikaPrazan, @SlikaPun, @SlikaLock, @SlikaPonuda)", myConnection)
            cmd.Parameters.Add("@SlikaPrazan", SqlDbType.Image).Value = mPrazan
            cmd.Parameters.Add("@SlikaPun", SqlDbType.Image).Value = mPun
            cmd.Parameters.Add("@SlikaLock", SqlDbType.Image).Value = If(mLock Is Nothing, CObj(DBNull.Value), mLock)
            cmd.Parameters.Add("@SlikaPonuda", SqlDbType.Image).Value = If(mPonuda Is Nothing, CObj(DBNull.Value), mPonuda)
            cmd.ExecuteNonQuery()
            Poruka(MLString.ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
