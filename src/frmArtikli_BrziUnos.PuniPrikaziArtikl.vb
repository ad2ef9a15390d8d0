Imports System.IO
Partial Public Class frmArtikli_BrziUnos
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the unit combo from JMJ with the first unit selected, as frmArtikliUgo does.
    ''' </summary>
    Public Sub PuniJMJ()
        cboJMJ.DataSource = SelectResult("Select * from JMJ", Nothing, True)
        cboJMJ.DisplayMember = "NazivJMJ"
        cboJMJ.ValueMember = "IDJMJ"
        If cboJMJ.Items.Count > 0 Then
            cboJMJ.SelectedIndex = 0
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3377, "Unesite jedinične mjere!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Fills the department combo from Odjeli with the first department selected.
    ''' </summary>
    Public Sub PuniOdjele()
        cboOdjel.DataSource = SelectResult("Select * from Odjeli order by Naziv", Nothing, True)
        cboOdjel.DisplayMember = "Naziv"
        cboOdjel.ValueMember = "ID"
        If cboOdjel.Items.Count > 0 Then
            cboOdjel.SelectedIndex = 0
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3446, "Unesite odjele!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Fills both VAT combos from POREZIPDV (the fifth rate by default, as in frmArtikliUgo) and the
    ''' consumption-tax combo from POREZIPP. Each combo gets its own table, so their selections stay
    ''' apart.
    ''' </summary>
    Public Sub PuniPoreze()
        cboPorez.DataSource = SelectResult("Select * from POREZIPDV order by ID", Nothing, True)
        cboPorez.DisplayMember = "Naziv"
        cboPorez.ValueMember = "ID"
        If cboPorez.Items.Count > 0 Then
            Try
                cboPorez.SelectedIndex = 4
            Catch ex As Exception
            End Try
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3376, "Unesite poreze PDV!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        cboPorez2.DataSource = SelectResult("Select * from POREZIPDV order by ID", Nothing, True)
        cboPorez2.DisplayMember = "Naziv"
        cboPorez2.ValueMember = "ID"
        Try
            cboPorez2.SelectedIndex = 4
        Catch ex As Exception
        End Try

        cboPP.DataSource = SelectResult("Select * from POREZIPP order by ID", Nothing, True)
        cboPP.DisplayMember = "Naziv"
        cboPP.ValueMember = "ID"
        If cboPP.Items.Count > 0 Then cboPP.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists the article's common normative (NormG with MT -1, the one btnSpremi writes): one row
    ''' per ingredient with its net quantity. An article without one gives an empty list.
    ''' </summary>
    Public Sub PuniNormativ(ByVal IDArtikla As Long)
        dgvNormativ.Rows.Clear()
        Try
            Dim dtNorm As DataTable = SelectResultPar("Select NormS.IDSastojka, Artikli.Naziv, NormS.NormativNeto, NormG.idNorm as idNormG, NormS.idNormS from NormG inner join NormS on NormG.idNorm=NormS.idNorm inner join Artikli on Artikli.ID=NormS.IDSastojka where NormG.idartikla=@p0 and NormG.MT=-1", IDArtikla)
            For Each red As DataRow In dtNorm.Rows
                dgvNormativ.Rows.Add(red("IDSastojka"), red("Naziv"), red("NormativNeto"), red("idNormG"), red("idNormS"))
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists every cash register (Brivovik) of every cost centre with the article's five retail
    ''' prices from Cjenik, 0 where the register has none yet, for editing before btnSpremi.
    ''' </summary>
    Public Sub PuniCijene(ByVal IDArtikla As Long)
        dgvCijene.Rows.Clear()
        Try
            Dim dtCijene As DataTable = SelectResultPar("Select MT.MT as IDMT, MT.NazivMT, Brivovik.BrBrivovik as Kasa, isnull(Cjenik.MPC1,0) as MPC1, isnull(Cjenik.MPC2,0) as MPC2, " & _
                                                     "isnull(Cjenik.MPC3,0) as MPC3, isnull(Cjenik.MPC4,0) as MPC4, isnull(Cjenik.MPC5,0) as MPC5 " & _
                                                     "from MT inner join Brivovik on Brivovik.MT=MT.MT " & _
                                                     "left join Cjenik on Cjenik.MT=Brivovik.MT and Cjenik.Kasa=Brivovik.BrBrivovik and Cjenik.IDArtikla=@p0 " & _
                                                     "order by MT.MT, Brivovik.BrBrivovik", IDArtikla)
            For Each red As DataRow In dtCijene.Rows
                dgvCijene.Rows.Add(red("IDMT"), red("NazivMT"), red("Kasa"), red("MPC1"), red("MPC2"), red("MPC3"), red("MPC4"), red("MPC5"))
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the article with this ID in the entry fields, with its main barcode, picture,
    ''' normative, prices and option groups; ID 0 (or an ID not found) clears the form for a new
    ''' article.
    ''' </summary>
    Public Sub PrikažiArtikl(ByVal IDArtikla As Long)
        Dim dtArt As DataTable = SelectResultPar("Select * from Artikli where ID=@p0", IDArtikla)

        If dtArt Is Nothing OrElse dtArt.Rows.Count = 0 Then
            nudIDArtikla.Value = 0
            txtSifra.Text = ""
            txtNazivArtikla.Text = ""
            txtNazivKasa.Text = ""
            txtStraniNaziv.Text = ""
            If cboJMJ.Items.Count > 0 Then cboJMJ.SelectedIndex = 0
            If cboOdjel.Items.Count > 0 Then cboOdjel.SelectedIndex = 0
            If cboVrsta.Items.Count > 0 Then cboVrsta.SelectedIndex = 0
            nudPrinter.Value = 0
            rbPice.Checked = True
            rbAktivanDA.Checked = True
            rbOmanDa.Checked = True
            chkDozvoljenPopust.Checked = False
            chkObavezneOpcije.Checked = False
            chkArtiklKaoPoruka.Checked = False
            chkSlike.Checked = False
            picKasa.Image = Nothing
            lblSlika.Text = ""
            PuniNormativ(0)
            PuniCijene(0)
            dgvOpcije.Rows.Clear()
            Exit Sub
        End If

        Dim red As DataRow = dtArt.Rows(0)
        nudIDArtikla.Value = IDArtikla
        txtNazivArtikla.Text = "" & red("Naziv")
        txtNazivKasa.Text = "" & red("NazivKasa")
        txtStraniNaziv.Text = "" & red("StraniNaziv")
        cboJMJ.SelectedValue = red("JMJ")
        cboOdjel.SelectedValue = red("Odjel")
        cboPorez.SelectedValue = red("Porez")
        If red("PPDa") = True Then cboPP.SelectedValue = red("PP")
        Try
            cboVrsta.SelectedIndex = red("Vrsta")
        Catch ex As Exception
            cboVrsta.SelectedIndex = -1
            cboVrsta.Tag = red("Vrsta")
        End Try
        nudPrinter.Value = red("Printer")
        If red("Hrana") = True Then rbHrana.Checked = True Else rbPice.Checked = True
        If red("Aktivan") = True Then rbAktivanDA.Checked = True Else rbAktivanNE.Checked = True
        If red("Orderman") = True Then rbOmanDa.Checked = True Else rbOmanNe.Checked = True
        chkObavezneOpcije.Checked = red("ObvezneOpcije")
        chkArtiklKaoPoruka.Checked = red("PredefPoruka")

        Dim dtEAN As DataTable = SelectResultPar("Select EAN from EAN where IDArtikla=@p0 order by GlavniEAN desc", IDArtikla)
        If dtEAN.Rows.Count > 0 Then txtSifra.Text = "" & dtEAN.Rows(0)("EAN") Else txtSifra.Text = ""

        Dim dtDodatno As DataTable = SelectResultPar("Select DozvoljenPopust from Artikli_Dodatno where IDArtikla=@p0", IDArtikla)
        If dtDodatno.Rows.Count > 0 Then chkDozvoljenPopust.Checked = dtDodatno.Rows(0)("DozvoljenPopust") Else chkDozvoljenPopust.Checked = False

        lblSlika.Text = ""
        picKasa.Image = Nothing
        chkSlike.Checked = red("Slika")
        If chkSlike.Checked Then
            Dim cmdPicture As New SqlClient.SqlCommand("select Picture from Artikli where ID=@ID", myConnection)
            cmdPicture.Parameters.AddWithValue("@ID", IDArtikla)
            Try
                Dim memStream As New MemoryStream(CType(cmdPicture.ExecuteScalar(), Byte()))
                picKasa.Image = Image.FromStream(memStream)
            Catch ex As Exception
            End Try
        End If

        PuniNormativ(IDArtikla)
        PuniCijene(IDArtikla)
        PuniOpcije(IDArtikla)
    End Sub

End Class
