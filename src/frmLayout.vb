' Edits a table floor plan shown inside GroupBox2: an optional background image plus one button
' per table, whose text is the table number. Clicking a button makes it SelControl and places four
' corner handles and a central Mover around it. Each handle's MouseDown sets its own flag,
' MouseMove resizes or moves SelControl while the flag is set, and MouseUp clears it. Layouts are
' listed in ComboBox1 for the current cboMT, cbo_kasa and nud_podbroj choice; choosing one runs
' Prikaz to rebuild the buttons from PlanStolovaS, and SpremiPrikaz writes them back. picStol
' browses PlanStolovaSlike by ID and supplies the picture for newly added tables.
Imports System.Data.SqlClient
Imports System.IO

Public Class frmLayout
    ''' <summary>
    ''' Created in the constructor bound to GroupBox2; every method here reaches the newest button
    ''' as index Count - 1, so code that adds a button must configure it before another is added.
    ''' </summary>
    Dim MyControlArrayTM As clsArrayTM
    ''' <summary>
    ''' mZadnjiHeight and mZadnjiWidth give the size of the next table added by btnDodajNaPlan; they
    ''' start at 80 and are overwritten on each corner-handle MouseUp and on each picture-browse
    ''' click.
    ''' </summary>
    Private mZadnjiHeight As Integer = 80
    Private mZadnjiWidth As Integer = 80

    ''' <summary>
    ''' Set only by SetActive and used late-bound by every handle event; until a table is clicked it
    ''' is Nothing, so the handle code raises errors that its Try blocks absorb.
    ''' </summary>
    Public SelControl As Object
    ''' <summary>
    ''' Drag1 to Drag4 belong to the top-left, top-right, bottom-right and bottom-left handles in
    ''' that order; each is True only between that handle's MouseDown and MouseUp.
    ''' </summary>
    Public Drag1, Drag2, Drag3, Drag4 As Boolean
    Public isMoving As Boolean

    ''' <summary>
    ''' Creates one table button from stored or new values; Prikaz calls it per database row and
    ''' btnDodajNaPlan calls it for a new table.
    ''' </summary>
    Public Sub DodajStol(ByVal mXPos As Integer, ByVal mYPos As Integer, ByVal mHeight As Integer, ByVal mWidth As Integer, ByVal IDSlike As Integer, ByVal BrStola As Integer)

        ' The table number becomes the button text, which the Delete key, the duplicate check and
        ' SpremiPrikaz all read back as the table's identity.
        MyControlArrayTM.AddNewButton(mXPos, mYPos, mHeight, mWidth, BrStola.ToString, IDSlike)
        MyControlArrayTM(MyControlArrayTM.Count - 1).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        MyControlArrayTM(MyControlArrayTM.Count - 1).Font = New Font("Arial Narrow", 12, FontStyle.Bold)
        MyControlArrayTM(MyControlArrayTM.Count - 1).Cursor = Cursors.Hand

        ' Fetches the picture bytes for IDSlike; if the query fails, returns no row or the bytes
        ' are not an image, the Catch skips the image and also the requested Height and Width.
        Dim lcom As New SqlCommand("select SlikaPrazan from PlanStolovaSlike where ID=" & IDSlike, myConnection)
        Try
            Dim lImg As Image = System.Drawing.Image.FromStream(New MemoryStream(CType(lcom.ExecuteScalar, Byte())))
            MyControlArrayTM(MyControlArrayTM.Count - 1).BackgroundImage = lImg

            ' The size is applied only after the image loads, so a table whose picture is missing
            ' keeps whatever size AddNewButton gave it.
            MyControlArrayTM(MyControlArrayTM.Count - 1).Height = mHeight
            MyControlArrayTM(MyControlArrayTM.Count - 1).Width = mWidth
        Catch ex As Exception

        End Try

        ' Stretch makes the picture follow the button size as the handles resize it.
        MyControlArrayTM(MyControlArrayTM.Count - 1).BackgroundImageLayout = ImageLayout.Stretch

        MyControlArrayTM(MyControlArrayTM.Count - 1).FlatStyle = FlatStyle.Flat
        MyControlArrayTM(MyControlArrayTM.Count - 1).FlatAppearance.BorderSize = 0
        MyControlArrayTM(MyControlArrayTM.Count - 1).BackColor = Color.Transparent

        ' Click selects the table for the handles; KeyDown handles deleting it.
        AddHandler MyControlArrayTM(MyControlArrayTM.Count - 1).MouseClick, AddressOf myButton_Klik
        AddHandler MyControlArrayTM(MyControlArrayTM.Count - 1).KeyDown, AddressOf myButton_KeyDown

    End Sub


    Private Sub myButton_Klik(ByVal sender As Object, ByVal e As MouseEventArgs)
        SetActive(sender)
    End Sub

    ''' <summary>
    ''' The Delete key removes the table's row from the database immediately, not at the next save.
    ''' </summary>
    Private Sub myButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim SQLQery As String = ""
        Dim lcom As New SqlCommand("", myConnection)
        ' A CommandTimeout of 0 lets the delete wait without a time limit.
        lcom.CommandTimeout = 0

        ' Delete removes the table from the database at once rather than on save, matched by the
        ' selected layout and the table number in the button text, and then hides the button.
        If e.KeyCode = Keys.Delete Then
            ' Every button whose text matches the pressed one is handled, so duplicate numbers are
            ' all hidden and the delete runs once per match.
            For Each ctrl In GroupBox2.Controls
                If TypeOf ctrl Is Button Then
                    If ctrl.text = sender.text Then
                        ' The layout ID comes from ComboBox1; with the new-layout entry (0) no
                        ' saved row matches, but the button is still hidden. Hidden buttons are
                        ' skipped by SpremiPrikaz and by the duplicate check when adding.
                        SQLQery = "Delete from PlanStolovaS where IDGlave=" & ComboBox1.SelectedValue & " and BrojStola=" & sender.text
                        lcom.CommandText = SQLQery
                        lcom.ExecuteNonQuery()
                        ' The button is hidden rather than removed, so it stays in
                        ' GroupBox2.Controls and is counted by Prikaz when it clears the plan.
                        ctrl.visible = False
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Positions the handles around the button; the left and top handles sit 4 pixels outside its
    ''' edges and the right and bottom ones start at its far edges.
    ''' </summary>
    Private Sub SetActive(ByVal button As Object)
        Try
            SelControl = button

            H_Top_Left.Left = button.Left - 4
            H_Top_Left.Top = button.Top - 4

            H_Top_Right.Left = button.Left + button.Width
            H_Top_Right.Top = button.Top - 4

            H_Bottom_Right.Left = button.Left + button.Width
            H_Bottom_Right.Top = button.Top + button.Height

            H_Bottom_Left.Left = button.Left - 4
            H_Bottom_Left.Top = button.Top + button.Height


            ' Centres Mover on the button: Left 100 and Width 60 give (100 + 160) / 2 - 4 = 126.
            ' The division yields a Double that is rounded when assigned.
            Mover.Left = ((button.Left + button.Left + button.Width) / 2) - 4
            Mover.Top = ((button.Top + button.Top + button.Height) / 2) - 4


        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Builds the control array only after InitializeComponent, because it needs GroupBox2 to
    ''' exist.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The form colour comes from postavi_boje and the message-box localizer is set before any
        ' message can be shown.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

        ' Add any initialization after the InitializeComponent() call.

        MyControlArrayTM = New clsArrayTM(GroupBox2)

    End Sub

    '###############################################
    '   RESIZE EVENT  -   ZA SVAKI HANDLER  
    '###############################################
    Private Sub H_Top_Left_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Top_Left.MouseMove
        ' Top-left drag: e.X and e.Y are relative to the handle, so adding them moves the handle
        ' with the cursor.
        Try
            If Drag1 Then

                H_Top_Left.Left = H_Top_Left.Left + e.X
                H_Top_Left.Top = H_Top_Left.Top + e.Y

                ' The size shrinks by the same amount the corner moves right or down: Width 80 and
                ' e.X 10 give Width 70, and Left becomes the handle's new Left + 4.
                SelControl.Width = SelControl.Width + (-1 * (e.X))
                SelControl.Height = SelControl.Height + (-1 * (e.Y))
                SelControl.Top = H_Top_Left.Top + 4
                SelControl.Left = H_Top_Left.Left + 4

                ' SetActive realigns all handles, including the dragged one, to the new bounds.
                SetActive(SelControl)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Top-right drag: width grows with e.X, height shrinks with e.Y and Top follows the handle,
    ''' while Left stays fixed.
    ''' </summary>
    Private Sub H_Top_Right_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Top_Right.MouseMove
        Try
            If Drag2 Then

                H_Top_Right.Left = H_Top_Right.Left + e.X
                H_Top_Right.Top = H_Top_Right.Top + e.Y

                SelControl.Width = SelControl.Width + e.X
                SelControl.Height = SelControl.Height + (-1 * (e.Y))
                SelControl.Top = H_Top_Right.Top + 4

                SetActive(SelControl)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Bottom-right drag changes only Width and Height; the top-left corner stays where it is.
    ''' </summary>
    Private Sub H_Bottom_Right_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Bottom_Right.MouseMove
        Try
            If Drag3 Then

                H_Bottom_Right.Left = H_Bottom_Right.Left + e.X
                H_Bottom_Right.Top = H_Bottom_Right.Top + e.Y

                SelControl.Width = SelControl.Width + e.X
                SelControl.Height = SelControl.Height + e.Y

                SetActive(SelControl)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Bottom-left drag: width shrinks as the handle moves right, height grows downward, and Left
    ''' follows the handle while Top stays fixed.
    ''' </summary>
    Private Sub H_Bottom_Left_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Bottom_Left.MouseMove
        Try
            If Drag4 Then

                H_Bottom_Left.Left = H_Bottom_Left.Left + e.X
                H_Bottom_Left.Top = H_Bottom_Left.Top + e.Y


                SelControl.Width = SelControl.Width + (-1 * (e.X))
                SelControl.Height = SelControl.Height + e.Y


                SelControl.Left = H_Bottom_Left.Left + 4

                SetActive(SelControl)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Moves the table without resizing it while isMoving is set.
    ''' </summary>
    Private Sub Mover_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Mover.MouseMove
        Try
            If isMoving Then
                Mover.Left = Mover.Left + e.X
                Mover.Top = Mover.Top + e.Y

                ' Inverts the centring done in SetActive: Mover.Top 126 and Height 60 give ((126 +
                ' 4) * 2 - 60) / 2 = 100 for Top.
                SelControl.Top = ((Mover.Top + 4) * 2 - SelControl.Height) / 2
                SelControl.Left = ((Mover.Left + 4) * 2 - SelControl.Width) / 2

                SetActive(SelControl)
            End If
        Catch ex As Exception


        End Try

    End Sub


    'Setting Drag flags on for each control
    Private Sub H_Top_Left_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Top_Left.MouseDown
        ' Each MouseDown sets only its own flag, so only that handle's MouseMove acts, and
        ' SetVisible(False) hides all five handles for the drag.
        Try
            Drag1 = True
            SetVisible(False)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub H_Top_Right_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Top_Right.MouseDown
        Try
            Drag2 = True
            SetVisible(False)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub H_Bottom_Right_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Bottom_Right.MouseDown
        Try
            Drag3 = True
            SetVisible(False)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub H_Bottom_Left_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Bottom_Left.MouseDown
        Try
            Drag4 = True
            SetVisible(False)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Mover_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Mover.MouseDown
        Try
            isMoving = True
            SetVisible(False)
        Catch ex As Exception

        End Try
    End Sub

    'Setting Drag flags off for each control
    Private Sub H_Top_Left_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Top_Left.MouseUp
        ' The final size of the resized table becomes the default for the next table added;
        ' Mover_MouseUp records nothing because moving keeps the size.
        Try
            mZadnjiHeight = SelControl.height
            mZadnjiWidth = SelControl.width
            Drag1 = False
            SetVisible(True)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub H_Top_Right_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Top_Right.MouseUp
        Try
            mZadnjiHeight = SelControl.height
            mZadnjiWidth = SelControl.width
            Drag2 = False
            SetVisible(True)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub H_Bottom_Right_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Bottom_Right.MouseUp
        Try
            mZadnjiHeight = SelControl.height
            mZadnjiWidth = SelControl.width
            Drag3 = False
            SetVisible(True)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub H_Bottom_Left_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles H_Bottom_Left.MouseUp
        Try
            mZadnjiHeight = SelControl.height
            mZadnjiWidth = SelControl.width
            Drag4 = False
            SetVisible(True)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Mover_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Mover.MouseUp
        Try
            isMoving = False
            SetVisible(True)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides all four corner handles and Mover together.
    ''' </summary>
    Public Sub SetVisible(ByVal Visibility As Boolean)
        Try
            H_Top_Right.Visible = Visibility
            H_Top_Left.Visible = Visibility
            H_Bottom_Right.Visible = Visibility
            H_Bottom_Left.Visible = Visibility
            Mover.Visible = Visibility
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Loads a PNG as the plan background in memory only; SpremiPrikaz stores it in
    ''' PlanStolovaG.Tlocrt.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTlocrt.Click
        With OpenFileDialog1
            .InitialDirectory = "C:\"
            .Filter = "PNGs|*.png"
            .FileName = ""
            .FilterIndex = 4
        End With


        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            GroupBox2.BackgroundImage = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
            GroupBox2.BackgroundImageLayout = ImageLayout.Stretch
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then saves through the same SpremiPrikaz that btnSpremiPrikaz calls
    ''' directly.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4451, "ŽELITE LI SPREMITI PRIKAZ STOLOVA ?"), "SmartTABLE", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            SpremiPrikaz()

        End If


    End Sub


    ''' <summary>
    ''' Copies the PictureBox image into a new Bitmap, encodes it as BMP and returns the bytes, or
    ''' Nothing if encoding throws; both paths dispose the bitmap and close the stream.
    ''' </summary>
    Private Function ConvertFromPictureBoxToArray(ByVal oPictureBox As PictureBox) As Byte()
        Dim oStream As New MemoryStream
        Dim oBitmap As New Bitmap(oPictureBox.Image)
        Try
            oBitmap.Save(oStream, System.Drawing.Imaging.ImageFormat.Bmp)
            ConvertFromPictureBoxToArray = oStream.ToArray
            oBitmap.Dispose()
            oStream.Close()
        Catch oEx As Exception
            ConvertFromPictureBoxToArray = Nothing
            oBitmap.Dispose()
            oStream.Close()
        End Try
    End Function


    ''' <summary>
    ''' Shows the first table picture, fills the location combo boxes and shows the program version.
    ''' </summary>
    Private Sub frmLayout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim lDT As DataTable
            ' A Tag of -1 means no picture is selected; the browse and add handlers refuse to act
            ' while it holds.
            picStol.Tag = -1

            Dim LCom As New SqlCommand("", myConnection)

            lDT = SelectResult("Select * from PlanStolovaSlike order by ID", Nothing, True)

            If lDT.Rows.Count > 0 Then

                ' The lowest ID is shown first, so back is disabled and forward is enabled only
                ' when a second picture exists.
                LCom.CommandText = "Select SlikaPrazan from PlanStolovaSlike where ID=" & lDT.Rows(0)("ID")
                picStol.Image = System.Drawing.Image.FromStream(New MemoryStream(CType(LCom.ExecuteScalar, Byte())))
                picStol.Tag = lDT.Rows(0)("ID")

                btnNazad.Enabled = False
                If lDT.Rows.Count > 1 Then
                    btnNaprijed.Enabled = True
                Else
                    btnNaprijed.Enabled = False
                End If

            End If

            ' A failure in filling the combo boxes is absorbed here so that the version label is
            ' still set.
            Try
                cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
                cboMT.DisplayMember = "NazivMT"
                cboMT.ValueMember = "MT"
                ' Restores the stored default cboMT value from the registry via GetSetting; a
                ' missing or non-numeric value becomes 0.
                cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
                ' Called directly so that cbo_kasa is filled for the restored value.
                cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

            Catch ex As Exception

            End Try

            Dim myFVI As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(Application.ExecutablePath)

            ' Builds the version text from the major, minor and build parts of the executable's
            ' product version.
            lblVerzija.Text = ml_string(4452, " Verzija: ") & myFVI.ProductMajorPart & "." & myFVI.ProductMinorPart & "." & myFVI.ProductBuildPart

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3516, "GREŠKA!") & vbNewLine & vbNewLine & ex.Message, "LAYOUT SmartTable", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the plan for layout IDPrikaza; 0 clears it, so that nothing is loaded for the
    ''' new-layout entry.
    ''' </summary>
    Public Sub Prikaz(ByVal IDPrikaza As Integer)
        Dim lDT As DataTable
        Dim lcom As SqlCommand

        If IDPrikaza = 0 Then
            ' Buttons are counted first and Remove is then called that many times, so the loop
            ' that changes the array does not run over GroupBox2.Controls.
            Dim brojac As Integer = 0
            For Each ctrl In GroupBox2.Controls
                If TypeOf ctrl Is Button Then
                    brojac = brojac + 1

                End If
            Next
            For i As Integer = 0 To brojac - 1

                MyControlArrayTM.Remove()
            Next

        Else

            lDT = Nothing
            Try
                lDT = SelectResult("Select * from PlanStolovaG where id=" & IDPrikaza, Nothing, True)
                If lDT.Rows.Count > 0 Then

                    ' A null Tlocrt, or no header row at all, leaves the plan without a
                    ' background.
                    If Not (IsDBNull(lDT.Rows(0)("Tlocrt"))) Then
                        lcom = New SqlCommand("select Tlocrt from PlanStolovaG where ID=" & IDPrikaza, myConnection)
                        GroupBox2.BackgroundImage = System.Drawing.Image.FromStream(New MemoryStream(CType(lcom.ExecuteScalar, Byte())))

                    Else
                        GroupBox2.BackgroundImage = Nothing
                    End If
                Else
                    GroupBox2.BackgroundImage = Nothing
                End If

                Dim brojac As Integer = 0
                For Each ctrl In GroupBox2.Controls
                    If TypeOf ctrl Is Button Then
                        brojac = brojac + 1

                    End If
                Next
                ' Clearing happens after the background is set and before rows load, so the
                ' buttons of the previous layout never mix with the new ones.
                For i As Integer = 0 To brojac - 1

                    MyControlArrayTM.Remove()
                Next


                lDT = SelectResult("Select * from PlanStolovaS where idGlave=" & IDPrikaza, Nothing, True)
                ' Each stored table is recreated with its saved position, size, picture and
                ' number; an error on any row stops the rest, and the Catch hides it.
                For ind = 0 To lDT.Rows.Count - 1
                    DodajStol(lDT.Rows(ind).Item("PosX"), lDT.Rows(ind).Item("PosY"), lDT.Rows(ind).Item("Height"), lDT.Rows(ind).Item("Width"), lDT.Rows(ind).Item("idSlike"), lDT.Rows(ind).Item("BrojStola"))
                Next

            Catch ex As Exception

            End Try

        End If


    End Sub


    ''' <summary>
    ''' Opens frmUcitajStol without waiting for it to close.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitajStol.Click
        frmUcitajStol.Show()
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub


    ''' <summary>
    ''' Steps to the next picture by ID: with IDs 3, 5 and 8 and Tag 3, the rows are 5 and 8, so 5
    ''' is shown and forward stays enabled; from 5 only 8 remains, so forward is disabled.
    ''' </summary>
    Private Sub btnNaprijed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNaprijed.Click
        If (picStol.Tag = -1) Then
            Poruka(ml_string(4453, "ODABERITE SLIKU"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim LCom As New SqlCommand("", myConnection)

        Dim mDT As DataTable
        mDT = SelectResult("Select * from PlanStolovaSlike where id > " & picStol.Tag & " order by ID", Nothing, True)
        If mDT.Rows.Count > 0 Then
            LCom.CommandText = "select SlikaPrazan from PlanStolovaSlike where ID=" & mDT.Rows(0)("ID")
            picStol.Image = System.Drawing.Image.FromStream(New MemoryStream(CType(LCom.ExecuteScalar, Byte())))
            picStol.Tag = mDT.Rows(0)("ID")
            btnNazad.Enabled = True
            If mDT.Rows.Count > 1 Then
                btnNaprijed.Enabled = True
            Else
                btnNaprijed.Enabled = False
            End If
        End If

        ' The picture box size becomes the default size for the next table, replacing any size
        ' recorded from a handle drag.
        mZadnjiHeight = picStol.Height
        mZadnjiWidth = picStol.Width

    End Sub

    ''' <summary>
    ''' Mirrors btnNaprijed: rows with lower IDs, in descending order, so the nearest lower ID is
    ''' shown and back stays enabled only while more remain.
    ''' </summary>
    Private Sub btnNazad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNazad.Click
        If (picStol.Tag = -1) Then
            Poruka(ml_string(4453, "ODABERITE SLIKU"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim LCom As New SqlCommand("", myConnection)
        Dim mDT As DataTable
        mDT = SelectResult("Select * from PlanStolovaSlike where id < " & picStol.Tag & " order by ID DESC ", Nothing, True)
        If mDT.Rows.Count > 0 Then
            LCom.CommandText = "select SlikaPrazan from PlanStolovaSlike where ID=" & mDT.Rows(0)("ID")
            picStol.Image = System.Drawing.Image.FromStream(New MemoryStream(CType(LCom.ExecuteScalar, Byte())))
            picStol.Tag = mDT.Rows(0)("ID")

            btnNaprijed.Enabled = True

            If mDT.Rows.Count > 1 Then
                btnNazad.Enabled = True
            Else
                btnNazad.Enabled = False
            End If

        End If

        mZadnjiHeight = picStol.Height
        mZadnjiWidth = picStol.Width
    End Sub

    ''' <summary>
    ''' Adds a table with the selected picture and a number the user enters.
    ''' </summary>
    Private Sub btnDodajNaPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDodajNaPlan.Click
        If (picStol.Tag = -1) Then
            Poruka(ml_string(4454, "SLIKA STOLA NIJE ODABRANA"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim myIDStola = InputBox(ml_string(4455, "Unesite broj stola "), ml_string(4456, "Odabir broja stola"))


        ' InputBox returns an empty string on Cancel, which ends the add silently.
        If Len(myIDStola) = 0 Then
            Exit Sub
        End If

        If Not IsNumeric(myIDStola) Then
            Poruka(ml_string(4457, "UNESITE BROJ STOLA"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim mDT As DataTable = Nothing
        ' A number already saved in any layout of the same cboMT, cbo_kasa and nud_podbroj choice
        ' is refused, and the message names the layout that holds it.
        mDT = SelectResult("Select PlanStolovaS.IDGlave, PlanStolovaS.BrojStola, PlanStolovaG.Naziv from PlanStolovaS inner join PlanStolovaG on PlanStolovaS.IDGlave = PlanStolovaG.ID where MT=" & cboMT.SelectedValue & " and BrBrivovik=" & cbo_kasa.SelectedValue & " and PodBrBrivovik=" & nud_podbroj.Value & " and BrojStola=" & myIDStola, Nothing, True)

        If mDT.Rows.Count > 0 Then

            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4458, "Stol broj ") & myIDStola & ml_string(4459, " već postoji na planu ( ") & mDT.Rows(0)("Naziv") & " ) !", "SmartTABLE", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If


        ' Also refuses a number already on the current plan but not yet saved; tables hidden by
        ' the Delete key are ignored, so their numbers can be reused.
        For Each ctrl In GroupBox2.Controls
            If TypeOf ctrl Is Button Then
                If ctrl.text = myIDStola And ctrl.visible = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4458, "Stol broj ") & myIDStola & ml_string(4460, " već postoji na planu !"), "SmartTABLE", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        Next


        ' New tables start at 10,10 with the last recorded size and the currently shown picture
        ' ID.
        DodajStol(10, 10, mZadnjiHeight, mZadnjiWidth, picStol.Tag, myIDStola)

    End Sub

    Private Sub btnSpremiPrikaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremiPrikaz.Click
        SpremiPrikaz()
    End Sub

    ''' <summary>
    ''' Saves the current plan: creates a header row when the new-layout entry is selected, stores
    ''' the background, then replaces all table rows.
    ''' </summary>
    Private Sub SpremiPrikaz()
        'Ovdje spremam
        Dim Naziv As String = ""
        Dim lNewID As Integer = 0
        Dim lcom As New SqlCommand("", myConnection)

        Dim mLayoutImg As Image

        If ComboBox1.SelectedValue = 0 Then
            Naziv = InputBox(ml_string(4461, "Unesite naziv novog prikaza"), ml_string(4462, "Novi prikaz"))

            If Len(Naziv) = 0 Then
                Exit Sub
            End If


            ' The batch inserts the header and selects it back by SCOPE_IDENTITY, so ExecuteScalar
            ' returns the new ID from the first column.
            lcom.CommandText = "Insert into PlanStolovaG (Naziv,UserOrg,DatumOrg,MT,BrBrivovik,PodBrBrivovik)  VALUES (@Naziv,'','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & cboMT.SelectedValue & "," & cbo_kasa.SelectedValue & "," & nud_podbroj.Value & "); " & "SELECT ID,Naziv,Tlocrt,UserOrg,DatumOrg,MT,BrBrivovik,PodBrBrivovik from PlanStolovaG where (ID= SCOPE_IDENTITY())"
            lcom.Parameters.AddWithValue("@Naziv", Naziv)
            lNewID = lcom.ExecuteScalar

            ' The handler is detached while the list is rebound, because rebinding would fire
            ' Prikaz for the first entry (0) and clear the unsaved buttons before they are
            ' written.
            RemoveHandler ComboBox1.SelectedValueChanged, AddressOf ComboBox1_SelectedValueChanged
            ' The first part returns one entry with ID 0 per row of Config; that entry selects the
            ' new-layout path here and in Prikaz.
            ComboBox1.DataSource = SelectResult("Select 0 as ID, 'Novi prikaz' as Naziv from Config UNION ALL select ID, Naziv from PlanStolovaG where MT=" & cboMT.SelectedValue & " and BrBrivovik=" & cbo_kasa.SelectedValue & " and PodBrBrivovik=" & nud_podbroj.Value & " order by ID", Nothing, True)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Naziv"
            AddHandler ComboBox1.SelectedValueChanged, AddressOf ComboBox1_SelectedValueChanged

        Else
            lNewID = ComboBox1.SelectedValue
        End If

        mLayoutImg = GroupBox2.BackgroundImage



        ' Only a present background is re-encoded as PNG and written, so saving a layout without a
        ' background keeps the Tlocrt already stored.
        If Not (IsNothing(mLayoutImg)) Then
            Dim imgByte As Byte() = Nothing
            Dim mstream As New System.IO.MemoryStream
            Dim mBitmap As New Bitmap(GroupBox2.BackgroundImage)

            Try
                mBitmap.Save(mstream, System.Drawing.Imaging.ImageFormat.Png)
                imgByte = mstream.ToArray
                mBitmap.Dispose()
                mstream.Close()
            Catch ex As Exception
            End Try

            Dim param As New SqlParameter("@ImgByte", SqlDbType.Image)
            param.Value = imgByte
            lcom.Parameters.Add(param)

            lcom.CommandText = "Update PlanStolovaG set Tlocrt= @imgByte where ID=" & lNewID
            lcom.ExecuteNonQuery()
        End If

        ' The layout's table rows are deleted and rewritten from the visible buttons, so the
        ' database mirrors the screen and tables hidden by the Delete key are dropped.
        lcom.CommandText = "Delete from PlanStolovaS where IDGlave=" & lNewID
        lcom.ExecuteNonQuery()
        For Each ctrl In GroupBox2.Controls
            If TypeOf ctrl Is Button Then
                If ctrl.visible = True Then
                    ' The button text is converted to Integer for BrojStola, the tag is written as
                    ' IDSlike, and location and size come from the button.
                    lcom.CommandText = "Insert into PlanStolovaS (IDGlave,BrojStola,IDSlike,PosX,PosY,Height,Width) VALUES (" & lNewID & "," & CType(ctrl.Text, Integer) & "," & ctrl.tag & "," & ctrl.location.x & "," & ctrl.location.y & "," & ctrl.height & "," & ctrl.width & ")"
                    lcom.ExecuteNonQuery()
                End If
            End If
        Next
        ' With the handler attached again, a change of value here fires Prikaz, which reloads the
        ' plan just saved.
        ComboBox1.SelectedValue = lNewID


        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4463, "Plan stolova spremljen !"), "SmartTABLE", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    ''' <summary>
    ''' Loading and showing the copy and delete buttons only for a saved layout;
    ''' SelectionChangeCommitted runs the same steps after a user pick.
    ''' </summary>
    Private Sub ComboBox1_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedValueChanged
        Try
            Prikaz(ComboBox1.SelectedValue)
            If ComboBox1.SelectedValue = 0 Then
                btnBrisiPrikaz.Visible = False
                btnKopirajPrikaz.Visible = False

            Else
                btnBrisiPrikaz.Visible = True
                btnKopirajPrikaz.Visible = True

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        Try
            Prikaz(ComboBox1.SelectedValue)
            If ComboBox1.SelectedValue = 0 Then
                btnBrisiPrikaz.Visible = False
                btnKopirajPrikaz.Visible = False

            Else
                btnBrisiPrikaz.Visible = True
                btnKopirajPrikaz.Visible = True

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected layout under a new name; the new-layout entry cannot be copied.
    ''' </summary>
    Private Sub btnKopirajPrikaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopirajPrikaz.Click
        If ComboBox1.SelectedValue = 0 Then

            Exit Sub

        ElseIf DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4464, "Kopiranje"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim Naziv As String = ""
        Dim lNewID As Integer = 0
        Dim lcom As New SqlCommand("", myConnection)


        Try


            Naziv = InputBox(ml_string(4461, "Unesite naziv novog prikaza"), ml_string(4462, "Novi prikaz"))

            If Len(Naziv) = 0 Then
                Exit Sub
            End If

            Dim mDT As DataTable = Nothing
            ' Finds the highest table number in all layouts of the current choice so that the
            ' copies get new numbers: a maximum of 12 and three tables give 13, 14 and 15.
            mDT = SelectResult("Select isnull(Max(BrojStola),0) as Br from PlanStolovaS where IDGlave in ( Select ID from PlanStolovaG where MT=" & cboMT.SelectedValue & " and BrBrivovik=" & cbo_kasa.SelectedValue & " and PodBrBrivovik=" & nud_podbroj.Value & ")", Nothing, True)

            Dim mBroj As Integer = mDT.Rows(0)("Br") + 1


            ' INSERT ... SELECT copies the header, including Tlocrt, with only the name replaced;
            ' ExecuteScalar returns the new ID through SCOPE_IDENTITY.
            lcom.CommandText = "Insert into PlanStolovaG (Naziv,Tlocrt,DatumOrg,UserOrg,MT,BrBrivovik,PodBrBrivovik) Select @Naziv,Tlocrt,DatumOrg,UserOrg,MT,BrBrivovik,PodBrBrivovik from PlanStolovaG where id=" & ComboBox1.SelectedValue & " ;" & "Select ID,Naziv,Tlocrt,DatumOrg,UserOrg,MT,BrBrivovik,PodBrBrivovik from PlanStolovaG where (id = SCOPE_IDENTITY())"
            lcom.Parameters.AddWithValue("@Naziv", Naziv)
            lNewID = lcom.ExecuteScalar

            mDT = SelectResult("Select BrojStola,IDSlike,PosX,PosY,Height,Width from PlanStolovaS where idGlave=" & ComboBox1.SelectedValue, Nothing, True)

            If mDT.Rows.Count > 0 Then
                For ind = 0 To mDT.Rows.Count - 1
                    lcom.CommandText = "Insert into PlanStolovaS (IDGlave,BrojStola,IDSlike,PosX,PosY,Height,Width) Values (" & lNewID & "," & mBroj + ind & "," & mDT.Rows(ind).Item("IDSlike") & "," & mDT.Rows(ind).Item("PosX") & "," & mDT.Rows(ind).Item("PosY") & "," & mDT.Rows(ind).Item("Height") & "," & mDT.Rows(ind).Item("Width") & ")"
                    lcom.ExecuteNonQuery()
                Next
            End If

            ' The handler stays attached, so rebinding loads the first entry and setting lNewID
            ' then loads the copy.
            ComboBox1.DataSource = SelectResult("Select 0 as ID, 'Novi prikaz' as Naziv from Config UNION ALL select ID, Naziv from PlanStolovaG where MT=" & cboMT.SelectedValue & " and BrBrivovik=" & cbo_kasa.SelectedValue & " and PodBrBrivovik=" & nud_podbroj.Value & " order by ID", Nothing, True)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Naziv"
            ComboBox1.SelectedValue = lNewID
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4465, "Plan stolova kopiran !"), "SmartTABLE", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4098, "Greška !") & vbNewLine & vbNewLine & ex.Message, "SmartTABLE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected layout after confirmation; the table rows are removed before their
    ''' header.
    ''' </summary>
    Private Sub btnBrisiPrikaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiPrikaz.Click
        If ComboBox1.SelectedValue = 0 Then
            Exit Sub
        ElseIf DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(474, "Brisanje"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        Dim lcom As New SqlCommand("", myConnection)
        lcom.CommandText = "delete from PlanStolovaS where idGlave=" & ComboBox1.SelectedValue
        lcom.ExecuteNonQuery()

        lcom.CommandText = "Delete from PlanStolovaG where id = " & ComboBox1.SelectedValue
        lcom.ExecuteNonQuery()

        ComboBox1.DataSource = SelectResult("Select 0 as ID, 'Novi prikaz' as Naziv from Config UNION ALL select ID, Naziv from PlanStolovaG where MT=" & cboMT.SelectedValue & " and BrBrivovik=" & cbo_kasa.SelectedValue & " and PodBrBrivovik=" & nud_podbroj.Value & " order by ID", Nothing, True)
        ComboBox1.ValueMember = "ID"
        ComboBox1.DisplayMember = "Naziv"
        ' The list is reset to the new-layout entry and Prikaz(0) clears the plan, whether or not
        ' the value change fired the handler.
        ComboBox1.SelectedValue = 0
        Prikaz(0)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Refills cbo_kasa with the entries for the chosen cboMT value; errors, such as a value not
    ''' yet set during binding, are absorbed.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            cbo_kasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cbo_kasa.DisplayMember = "NazivBrivovik"
            cbo_kasa.ValueMember = "BrBrivovik"

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cbo_kasa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_kasa.SelectedIndexChanged


    End Sub

    Private Sub cbo_kasa_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_kasa.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the layout list when the user commits a cbo_kasa choice, using the same query as
    ''' after save, copy and delete.
    ''' </summary>
    Private Sub cbo_kasa_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_kasa.SelectionChangeCommitted
        ComboBox1.DataSource = SelectResult("Select 0 as ID, 'Novi prikaz' as Naziv from Config UNION ALL select ID, Naziv from PlanStolovaG where MT=" & cboMT.SelectedValue & " and BrBrivovik=" & cbo_kasa.SelectedValue & " and PodBrBrivovik=" & nud_podbroj.Value & " order by ID", Nothing, True)
        ComboBox1.ValueMember = "ID"
        ComboBox1.DisplayMember = "Naziv"

    End Sub

    ''' <summary>
    ''' A change to nud_podbroj also rebuilds the layout list, because layouts are keyed on all
    ''' three selections.
    ''' </summary>
    Private Sub nud_podbroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_podbroj.ValueChanged
        ComboBox1.DataSource = SelectResult("Select 0 as ID, 'Novi prikaz' as Naziv from Config UNION ALL select ID, Naziv from PlanStolovaG where MT=" & cboMT.SelectedValue & " and BrBrivovik=" & cbo_kasa.SelectedValue & " and PodBrBrivovik=" & nud_podbroj.Value & " order by ID", Nothing, True)
        ComboBox1.ValueMember = "ID"
        ComboBox1.DisplayMember = "Naziv"

    End Sub

    ''' <summary>
    ''' Closes the form without saving; unsaved button changes are lost, while Delete-key removals
    ''' are already in the database.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
