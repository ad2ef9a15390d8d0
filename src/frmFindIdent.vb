Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmFindIdent
    'Ovaj form služi za pronalaženje identifikatora u dokumentima
    Dim mbCancel As Boolean

    ''' <summary>
    ''' KeyPreview lets the form see Escape before the grid does.
    ''' </summary>
    Private Sub frmFindIdent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub frmFindIdent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        mbCancel = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns 0 when no article has this code or the user gives up, the single article's ID when
    ''' the code is unique, and otherwise the ID picked through an identifier or the caller's
    ''' SelectedIDArtikla.
    ''' </summary>
    Public Function FindIdent(ByVal IDGrupe As Integer, ByVal Sifra As String, ByVal SelectedIDArtikla As Long) As Long
        Dim dtArtikli As DataTable = Nothing
        dtArtikli = SelectResult(" Select Artikli.ID from Artikli where Artikli.Sifra = '" & Replace(Sifra, "'", "''") & "'", Nothing, True)
        If dtArtikli.Rows.Count = 0 Then
            'Greška ne postoji artikl sa talvenor šifrom, ovo će izbaciti i dokument koji pita za identifikator
            Return 0
        ElseIf dtArtikli.Rows.Count = 1 Then
            'Moguće je da ima samo jedan artikl sa ovom Šifrom ovo bi trebao biti najčešći slučaj
            Return dtArtikli.Rows(0).Item("ID")
        Else
            'Ima više artikala sa ovom šifrom
            Dim queryPart As String = ""
            ' This branch runs only with two or more rows, so the loop always closes the bracket,
            ' e.g. IDs 5 and 9 give " ( IDArtikla = 5 or IDArtikla = 9 ) ".
            queryPart = " ("
            For i = 0 To dtArtikli.Rows.Count - 1
                queryPart = queryPart & " IDArtikla = " & dtArtikli.Rows(i).Item("ID")
                If i = dtArtikli.Rows.Count - 1 Then
                    queryPart = queryPart & " ) "
                Else
                    queryPart = queryPart & " or"
                End If
            Next
            'Provjeri postoje li identifikatori koji su u ovoj skupini
            Dim dt As DataTable = Nothing
            dt = SelectResult("Select IdentID from Artikli_Identifikatori where " & queryPart & " and IDGrupe = " & IDGrupe, Nothing, True)
            If dt.Rows.Count = 0 Then
                'Ne postoji niti jedan pridaže izbaciti poruku da ovi artikli nemaju 
                'definirane znakovne jedinice ali dopustiti manualni unos nabavne cijene
                If XtraMessageBox.Show(MLString.ml_string(3813, "ARTIKL ") & Sifra & MLString.ml_string(3814, " NEMA DEFINIRAN IDENTIFIKATOR !") & vbCrLf & vbCrLf & MLString.ml_string(3815, "ŽELITE LI POTVRDITI ARTIKL NEVEZANO ZA IDENTIFIKATOR ?"), MLString.ml_string(476, "ARTIKLI"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    Return 0
                Else
                    ' Confirming without an identifier returns the caller's own ID, not one of the
                    ' matched articles.
                    Return SelectedIDArtikla
                End If
            Else
                'Ima nešto
                'Prikaži formu sa ovim identifikatorima
                'Napiši query dio
                Dim queryPartIdent As String = ""
                ' dt has at least one row here, so the bracket is always closed, e.g. " ( IdentID
                ' = 3 ) ".
                queryPartIdent = " ("
                For i = 0 To dt.Rows.Count - 1
                    queryPartIdent = queryPartIdent & " IdentID = " & dt.Rows(i).Item("IdentID")
                    If i = dt.Rows.Count - 1 Then
                        queryPartIdent = queryPartIdent & " ) "
                    Else
                        queryPartIdent = queryPartIdent & " or"
                    End If
                Next
                ' Grid hides column 0 and sizes column 1, so this select must keep IdentID first
                ' and NazivIdent second, and it must run before Grid.
                dgv.DataSource = SelectResult("Select IdentID, NazivIdent from Identifikatori where " & queryPartIdent & " and IDGrupe = " & IDGrupe & " ORDER BY NazivIdent", Nothing, True)
                Grid()
                Try
                    ' mbCancel starts as True, so only the confirming handlers mark a selection.
                    mbCancel = True
                    Me.ShowDialog()
                Catch ex As Exception
                End Try
                'Ako je i odabran identifikacija onda treba vratiti ovaj artikl
                'a ako nije onda neka se i dalje traži na isti način bilo koji drugi
                If Not mbCancel Then
                    'Ako nije odustao
                    'Ako nema reda odustao
                    If dgv.Rows.Count = 0 Then
                        ' Exit Function here makes FindIdent return 0.
                        Exit Function
                    End If
                    'Uzmi odabrani identifikator
                    Dim dt1 As DataTable
                    'Prvo séljekcija ovih podataka i vraćanje u slčaju uspjeha 
                    dt1 = SelectResult("" & _
                   "Select Artikli.ID from Artikli inner join Artikli_Identifikatori on Artikli.ID = Artikli_Identifikatori.IDArtikla" & _
                   " where Artikli.Sifra = '" & Replace(Sifra, "'", "''") & "'" & _
                   " and Artikli_Identifikatori.IDGrupe = " & IDGrupe & _
                   " and Artikli_Identifikatori.IdentID = " & dgv.SelectedRows(0).Cells("IdentID").Value, Nothing, True)
                    ' If several articles share this code and identifier, the first row is
                    ' returned.
                    If dt1.Rows.Count = 0 Then
                        'Ovo se eksplicitno mora gledati jer ako nema rezultata desi se exception u funkciji
                        FindIdent = 0
                    Else
                        'Sve je OK vrati odgovarajući ID artikla
                        FindIdent = dt1.Rows(0).Item("ID")
                    End If
                Else
                    FindIdent = 0
                End If
                Me.Close()
            End If
        End If
    End Function

    Public Sub Grid()
        dgv.Columns(0).Visible = False
        dgv.Columns(1).Width = 435
        dgv.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
    End Sub

    Private Sub dgv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from moving to the next row, so the row read
            ' after closing is the highlighted one.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        'Potvrdi odabir
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        'Odustani
        mbCancel = True
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'stil
        Me.BackColor = postavi_boje(Me)
        ' Set here so the message box in FindIdent shows MsgBoxLocalizer's button texts.
        Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
