' Wipes master-data tables in the SQL Server database on the shared myConnection and refills them
' from files in a folder the user picks, using one of three importers chosen in cboAplikacija.
' SLAVIC reads .dbf tables, ESC reads Paradox tables and ESC2 reads pipe-delimited text files; the
' first two go through the Jet OLE DB provider. Each importer first checks that its source files
' exist, then truncates the target tables, then loads them in a fixed order. Later steps find
' article IDs by the external codes stored in earlier steps, so departments come before articles,
' and articles before norms and prices. Label2 and ProgressBar1 show progress, and
' Application.DoEvents keeps the form repainting during the long loops on the UI thread.
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Public Class frmImportESC

  ''' <summary>
  ''' Adds a trailing backslash to the chosen folder, because every importer builds file paths by
  ''' appending a bare file name to TextBox1.Text.
  ''' </summary>
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then TextBox1.Text = FolderBrowserDialog1.SelectedPath & "\"
  End Sub

  Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
    Me.Close()
  End Sub
  
  ''' <summary>
  ''' Imports run only when OvaBaza.IsGlavna is True. Otherwise a message is shown and nothing is
  ''' touched.
  ''' </summary>
  Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
    If OvaBaza.IsGlavna = False Then
      Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
      Application.DoEvents()
      Exit Sub
    End If
    ' Index 0 runs ESC, 1 runs SLAVIC and 2 runs ESC2. Any other index, such as -1 when nothing is
    ' selected, does nothing.
    Select Case cboAplikacija.SelectedIndex
      Case 0
        ESC()
      Case 1
        SLAVIC()
      Case 2
        ESC2()
    End Select
  End Sub
  ''' <summary>
  ''' Replaces departments, barcodes, articles, units, address book and calculations with the
  ''' contents of KasaRoba.dbf and PAR. Every article goes into department 1 with unit 1. All
  ''' articles share one opening calculation header, whose detail rows carry the purchase price,
  ''' margin, VAT and retail price.
  ''' </summary>
  Sub SLAVIC()
    Dim sConnectionString As String
    Dim selectCommand As String
    Dim i As Integer

    ' Only KasaRoba.dbf is checked before the wipe. The PAR table is opened later, after the
    ' articles are already written.
    If Dir(TextBox1.Text & "KasaRoba.dbf") = "" Then
      MsgBox(ml_string(3960, "Nedostaje KasaRoba.dbf !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If
    Label2.Visible = True
    ProgressBar1.Visible = True

    Dim cmd As SqlCommand
    ' One SqlCommand is reused for every statement. Parameters stay on it when CommandText
    ' changes, so each parameterised statement is followed by Parameters.Clear.
    cmd = New SqlClient.SqlCommand("", myConnection)
    Label2.Text = ml_string(3961, "Brišem bazu...")
   
    Application.DoEvents()
    ' TRUNCATE empties each table and resets its identity seed, so new identity values start again
    ' from the seed.
    cmd.CommandText = "TRUNCATE TABLE Odjeli"
    cmd.ExecuteNonQuery()
    cmd.CommandText = "TRUNCATE TABLE EAN"
    cmd.ExecuteNonQuery()
    cmd.CommandText = "TRUNCATE TABLE Artikli"
    cmd.ExecuteNonQuery()
    cmd.CommandText = "TRUNCATE TABLE JMJ"
    cmd.ExecuteNonQuery()
    cmd.CommandText = "TRUNCATE TABLE Adresar"
    cmd.ExecuteNonQuery()
    cmd.CommandText = "TRUNCATE TABLE KalkulacijeS"
    cmd.ExecuteNonQuery()
    cmd.CommandText = "TRUNCATE TABLE KalkulacijeT"
    cmd.ExecuteNonQuery()
    ' KalkulacijeG is emptied with DELETE instead of TRUNCATE, so its identity counter keeps
    ' counting from where it was.
    cmd.CommandText = "delete from KalkulacijeG"
    cmd.ExecuteNonQuery()


    Label2.Text = ml_string(3962, "Kreiram odjel...")
   
    Application.DoEvents()


    ' Creates department 1. The Odjel value 1 on every article inserted below refers to this row.
    cmd.CommandText = "Insert into Odjeli (ID,Naziv,UserOrg,DatumOrg,Aktivan) VALUES(1,'ARTIKLI','Import','" & _
    Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1)"
    cmd.ExecuteNonQuery()
    ' IDENTITY_INSERT lets the unit be written with the explicit ID 1, which every article's JMJ
    ' column refers to. It is switched off again in the same batch.
    cmd.CommandText = "SET IDENTITY_INSERT JMJ ON; Insert into JMJ (IDJMJ,NazivJMJ,Aktivan) VALUES(1,'KOM',1); SET IDENTITY_INSERT JMJ OFF"
    cmd.ExecuteNonQuery()

    Dim da, da2 As OleDb.OleDbDataAdapter
    Dim ds, ds2 As DataTable

    sConnectionString = ""
    sConnectionString = "Driver={Microsoft Paradox Driver (*.db )};DriverID=538;Fil=Paradox 5.X;DefaultDir=" & TextBox1.Text & ";Dbq=" & TextBox1.Text & ";CollatingSequence=ASCII"
    ' With dBASE IV extended properties, the Jet provider treats the folder as the database and
    ' each .dbf file in it as a table.
    sConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox1.Text & ";Extended Properties=dBASE IV"
    Dim oleConnection As System.Data.OleDb.OleDbConnection

    oleConnection = New System.Data.OleDb.OleDbConnection(sConnectionString)

    oleConnection.Open()
    selectCommand = "select * from KASAROBA"
    da = New System.Data.OleDb.OleDbDataAdapter(selectCommand, oleConnection)
    ds = New DataTable("KASAROBA")
    da.Fill(ds)

  

    Label2.Text = ml_string(3963, "Učitavam artikle i kreiram kalkulaciju...")
    
    Application.DoEvents()
    ' Math.Max keeps Maximum at 0 rather than -1 when the table is empty.
    ProgressBar1.Maximum = Math.Max(0, ds.Rows.Count - 1)
    ProgressBar1.Value = 0
    Dim X As Integer
    Dim n As Integer
    Dim V1 As Decimal
    Dim insertID As Long
    V1 = 0
    For n = 0 To ds.Rows.Count - 1
      ProgressBar1.Value = n
      Application.DoEvents()

      ' NazivKasa is cut to 20 characters before quotes are doubled, so the stored value can reach
      ' 20 characters plus any doubled quotes. Porez is 1 when TBR_OZN is "PDV" and 0 otherwise.
      ' Vrsta is always 9.
      cmd.CommandText = "INSERT INTO Artikli (Naziv,NazivKasa,Odjel,Porez,PPDa,PP,Vrsta,UserOrg,DatumOrg,JMJ) " & _
          "Values('" & Replace(ds.Rows(n).Item("ART_NAZ"), "'", "''") & "','" & _
          Replace(Mid(ds.Rows(n).Item("ART_NAZ"), 1, 20), "'", "''") & "',1," _
          & IIf(ds.Rows(n).Item("TBR_OZN") = "PDV", 1, 0) _
          & ",0,0,9,'Import','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1) ;" _
          & "Select ID,Naziv,NazivKasa,Odjel,Porez,PPDa,PP,Vrsta,UserOrg,DatumOrg,JMJ from Artikli where (ID=SCOPE_IDENTITY())"

      ' ExecuteScalar returns the first column of the trailing SELECT, which is the ID of the row
      ' just inserted, read through SCOPE_IDENTITY. That ID links the barcode and the calculation
      ' line.
      insertID = cmd.ExecuteScalar()

      cmd.CommandText = "INSERT INTO EAN (EAN,IDArtikla,GlavniEAN) " & _
      " VALUES (@EAN," & insertID & ",1)"
      ' ART_EAN is trimmed and stored as the main barcode (GlavniEAN = 1) of the new article.
      cmd.Parameters.AddWithValue("@EAN", Trim(ds.Rows(n).Item("ART_EAN")))
      cmd.ExecuteNonQuery()
      cmd.Parameters.Clear()
     
      ' The calculation header is created only while handling the first article. X keeps its ID
      ' for every later detail row, so no header exists when KASAROBA is empty.
      If n = 0 Then
       
        cmd.CommandText = "Insert into KalkulacijeG (MT,Godina,Broj,Datum,VrijediOd,Napomena,Zakljuceno,DatumZaklj,RealDatumZaklj," _
            & "UserOrg,DatumOrg)" _
            & " VALUES (1," & Date.Now.Year & ",1,'" & Format(Date.Now, "yyyy-MM-dd") _
            & "','" & Format(Date.Now, "yyyy-MM-dd") & "','POČETNO STANJE',1,'" & Format(Date.Now, "yyyy-MM-dd") _
            & "','" & Format(Date.Now, "yyyy-MM-dd") & "','IMPORT','" _
            & Format(Date.Now, "yyyy-MM-dd") & "');" _
            & " SELECT ID,MT,Godina,Broj,Datum,VrijediOd,Napomena,Zakljuceno,DatumZaklj,RealDatumZaklj,UserOrg,DatumOrg" _
            & " from KalkulacijeG where (ID=SCOPE_IDENTITY())"
            
        X = cmd.ExecuteScalar()

      End If

      ' V1 starts as the retail price without VAT. When TBR_OZN is "PDV" the price is divided by
      ' 1.25, otherwise it is taken as is. Example: SDO_MPC 125 with PDV gives 100.
      V1 = ds.Rows(n).Item("SDO_MPC") / IIf(ds.Rows(n).Item("TBR_OZN") = "PDV", 1.25, 1)
      ' Turns V1 into a margin percentage over the purchase price NABC, or 0 when NABC is zero.
      ' Example: net 100 and NABC 80 give (100/80 - 1) * 100 = 25.
      If DecimalnaVrijednost(ds.Rows(n).Item("NABC")) <> 0 Then V1 = (V1 / DecimalnaVrijednost(ds.Rows(n).Item("NABC")) - 1) * 100 Else V1 = 0

      ' The detail row uses X as the header ID and n + 1 as its 1-based line number. VAT id and
      ' rate are 1 and 25 for PDV articles and 0 and 0 otherwise. zadnjacijena and ambalaza are
      ' written as 0.
      cmd.CommandText = "INSERT INTO KalkulacijeS (id,rb,idartikla,zadnjacijena,fakturnacijena,nc,marza_p,marza_kn," _
      & "pdv_id,pdv_p,pdv_kn,ambalaza,mpc)" _
      & " VALUES(" & X & "," & n + 1 & "," & insertID & ",0," _
      & "@FakturnaCijena,@NC,@MarzaP,@MarzaKn," _
      & IIf(ds.Rows(n).Item("TBR_OZN") = "PDV", 1, 0) & "," _
      & IIf(ds.Rows(n).Item("TBR_OZN") = "PDV", 25, 0) & "," _
      & "@PdvKn,0,@MPC)"
      cmd.Parameters.AddWithValue("@FakturnaCijena", DecimalnaVrijednost(ds.Rows(n).Item("NABC")))
      cmd.Parameters.AddWithValue("@NC", DecimalnaVrijednost(ds.Rows(n).Item("NABC")))
      cmd.Parameters.AddWithValue("@MarzaP", DecimalnaVrijednost(V1))
      ' The margin amount is the net retail price minus NABC. With the numbers above, 100 - 80 =
      ' 20.
      cmd.Parameters.AddWithValue("@MarzaKn", DecimalnaVrijednost(ds.Rows(n).Item("SDO_MPC") / IIf(ds.Rows(n).Item("TBR_OZN") = "PDV", 1.25, 1) - ds.Rows(n).Item("NABC")))
      ' The VAT amount is the gross price minus the net price. With the numbers above, 125 - 100 =
      ' 25.
      cmd.Parameters.AddWithValue("@PdvKn", DecimalnaVrijednost(ds.Rows(n).Item("SDO_MPC") - (ds.Rows(n).Item("SDO_MPC") / IIf(ds.Rows(n).Item("TBR_OZN") = "PDV", 1.25, 1))))
      cmd.Parameters.AddWithValue("@MPC", DecimalnaVrijednost(ds.Rows(n).Item("SDO_MPC")))

      cmd.ExecuteNonQuery()
      cmd.Parameters.Clear()
       
        
    Next


    ' PAR is read through the same OLE DB connection as KASAROBA and feeds the address book.
    selectCommand = "select * from PAR"

    da2 = New System.Data.OleDb.OleDbDataAdapter(selectCommand, oleConnection)
    ds2 = New DataTable("PAR")
    da2.Fill(ds2)

    Label2.Text = ml_string(3964, "Učitavam adresar...")

    Application.DoEvents()

    ProgressBar1.Maximum = ds2.Rows.Count - 1
    ProgressBar1.Value = 0

    For i = 0 To ds2.Rows.Count - 1
      ProgressBar1.Value = i
      Application.DoEvents()

      ' The "" & prefix turns DBNull fields into empty strings. A non-numeric PAR_PTT is stored as
      ' 0, and the country is always written as a fixed value.
      cmd.CommandText = "INSERT INTO Adresar (MB,PB,NazivTvrtke,Adresa,PTT,Grad,Drzava,KontaktOsoba,Tel1,Fax,Ziro1,Odgoda) VALUES(@MB,@PB,'" _
      & Replace("" & ds2.Rows(i).Item("PAR_NAZ"), "'", "''") & "','" _
      & Replace("" & ds2.Rows(i).Item("PAR_ADR"), "'", "''") & "','" _
      & Replace("" & IIf(IsNumeric(ds2.Rows(i).Item("PAR_PTT")), ds2.Rows(i).Item("PAR_PTT"), 0), "'", "''") & "','" _
      & Replace("" & ds2.Rows(i).Item("PAR_MJE"), "'", "''") & "','" _
      & "HRVATSKA" & "','" _
      & Replace("" & ds2.Rows(i).Item("PAR_REF"), "'", "''") & "','" _
      & Replace("" & ds2.Rows(i).Item("PAR_TEL"), "'", "''") & "','" _
      & Replace("" & ds2.Rows(i).Item("PAR_FAX"), "'", "''") & "','" _
      & Replace("" & ds2.Rows(i).Item("PAR_ZIR"), "'", "''") & "','" _
      & Replace("" & ds2.Rows(i).Item("PAR_ROK"), "'", "''") & "')"


      ' A trimmed PAR_MAT of exactly 11 characters goes to PB, and any other length goes to MB.
      ' The other column gets an empty string. Example: an 11-character value fills PB and leaves
      ' MB empty.
      cmd.Parameters.AddWithValue("@MB", IIf(Len(Trim("" & ds2.Rows(i).Item("PAR_MAT"))) <> 11, "" & ds2.Rows(i).Item("PAR_MAT"), ""))
      cmd.Parameters.AddWithValue("@PB", IIf(Len(Trim("" & ds2.Rows(i).Item("PAR_MAT"))) = 11, "" & ds2.Rows(i).Item("PAR_MAT"), ""))

      ' Partners with an empty PAR_NAZ are skipped. The parameters are still cleared so the next
      ' row starts clean.
      If Len("" & ds2.Rows(i).Item("PAR_NAZ")) > 0 Then cmd.ExecuteNonQuery()
      cmd.Parameters.Clear()
        
       
    Next

    oleConnection.Close()

    Label2.Visible = False
    ProgressBar1.Visible = False

    CMessageBox.Show(ml_string(3965, "Podaci učitani !"), ml_string(3966, "SLAVIC"), MessageBoxButtons.OK, MessageBoxIcon.Information)

  End Sub

  ''' <summary>
  ''' Imports from Paradox tables. When chkKorisnik is checked, only operators, loyalty cards and
  ''' the address book are wiped and reloaded from korisnik. Otherwise every listed table is wiped
  ''' and departments, sales articles, purchase articles, norms, prices, korisnik rows, cost centres
  ''' and tills are loaded in that order. RadioButton2 optionally prunes the result afterwards.
  ''' </summary>
  Sub ESC()
    Dim sConnectionString As String

    Dim selectCommand As String

    Dim i As Integer
    sConnectionString = ""
    ' The Paradox 5.x extended property makes Jet read each .DB file in the folder as a table.
    sConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox1.Text & ";Extended Properties=Paradox 5.x"
    Dim oleConnection As OleDbConnection
    Dim da6 As OleDb.OleDbDataAdapter
    Dim da99 As OleDb.OleDbDataAdapter
    Dim da7 As OleDb.OleDbDataAdapter
    Dim da8 As OleDb.OleDbDataAdapter
    Dim da9 As OleDb.OleDbDataAdapter
    Dim da10 As OleDb.OleDbDataAdapter

    Dim SifProdGr() As Integer
    Dim SifProdPodGr() As Integer
    Dim ProdGr As DataTable
    Dim ProArt As DataTable
    Dim OsArt As DataTable
    Dim Cjenik As DataTable
    Dim Korisnik As DataTable
    Dim Objekti As DataTable
    Dim porez As Integer
    Dim id As Integer
    Dim ccc As Integer

    Dim SifOdjel As Integer
    Dim drs As DataTable
    Dim ttt As Integer

    oleConnection = New System.Data.OleDb.OleDbConnection(sConnectionString)

    ' All seven source tables are checked before anything is deleted, even in korisnik-only mode,
    ' which reads just one of them.
    If Dir(TextBox1.Text & "CJENIK.DB") = "" Then
      MsgBox(ml_string(3967, "Nedostaje cjenik.db !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "NORMATIV.DB") = "" Then
      MsgBox(ml_string(3968, "Nedostaje normativ.db !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "PROART.DB") = "" Then
      MsgBox(ml_string(3969, "Nedostaje proart.db !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "OSART.DB") = "" Then
      MsgBox(ml_string(3970, "Nedostaje osart.db !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "PRODGRUP.DB") = "" Then
      MsgBox(ml_string(3971, "Nedostaje prodgrup.db !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "OBJEKTI.DB") = "" Then
      MsgBox(ml_string(3972, "Nedostaje objekti.db !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "KORISNIK.DB") = "" Then
      MsgBox(ml_string(3973, "Nedostaje korisnik.db !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    oleConnection.Open()

    Dim cmd As SqlCommand

    cmd = New SqlClient.SqlCommand("", myConnection)

    ' Korisnik-only mode empties the three tables filled from korisnik and leaves articles, prices
    ' and cost centres as they are.
    If chkKorisnik.Checked Then
      cmd.CommandText = "TRUNCATE TABLE Operateri"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE LoyalityCard"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Adresar"
      cmd.ExecuteNonQuery()
     

    Else
      Label2.Text = ml_string(3961, "Brišem bazu...")

      Application.DoEvents()
      cmd.CommandText = "TRUNCATE TABLE Odjeli"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Artikli"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Adresar"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE EAN"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Normativi"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Cjenik"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE AdresarEvidencijski"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Operateri"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE LoyalityCard"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE MT"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Brivovik"
      cmd.ExecuteNonQuery()
     
      Label2.Visible = True
      ProgressBar1.Visible = True
      Label2.Text = ml_string(3974, "Učitavam odjele...")

      Application.DoEvents()

      selectCommand = "select * from prodgrup"

      da6 = New System.Data.OleDb.OleDbDataAdapter(selectCommand, oleConnection)
      ProdGr = New DataTable("prodgrup")
      da6.Fill(ProdGr)


      ' Both arrays are indexed directly by the department code Sifra, so codes must lie in
      ' 0..999. SifProdGr holds each group's SifraPorGr and SifProdPodGr holds its SifraPodPorGr.
      ReDim SifProdGr(999)
      ReDim SifProdPodGr(999)
      For ccc = 0 To 999


        SifProdGr(ccc) = 0
        SifProdPodGr(ccc) = 0

      Next

      ProgressBar1.Maximum = ProdGr.Rows.Count - 1
      ProgressBar1.Value = 0

      Dim id2 As Integer
      For id2 = 0 To ProdGr.Rows.Count - 1
        ProgressBar1.Value = id2
        Application.DoEvents()

        ' Departments keep the source Sifra as their ID, so articles can point at them with
        ' SifraPRG unchanged.
        cmd.CommandText = "INSERT INTO Odjeli (ID,Naziv,UserORG,DatumOrg,Aktivan) VALUES (" & CInt(ProdGr.Rows(id2).Item("Sifra")) & ",'" & _
        Replace("" & ProdGr.Rows(id2).Item("Naziv"), "'", "''") & "','IMPORT ESC','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1)"
        cmd.ExecuteNonQuery()

        ' A missing (DBNull) code is stored as 0.
        SifProdGr(ProdGr.Rows(id2).Item("Sifra")) = IIf(IsDBNull(ProdGr.Rows(id2).Item("SifraPorGr")), 0, ProdGr.Rows(id2).Item("SifraPorGr"))
        SifProdPodGr(ProdGr.Rows(id2).Item("Sifra")) = IIf(IsDBNull(ProdGr.Rows(id2).Item("SifraPodPorGr")), 0, ProdGr.Rows(id2).Item("SifraPodPorGr"))

      Next

      ' Department 99 holds all purchase articles loaded from osart.
      cmd.CommandText = "INSERT INTO Odjeli (ID,Naziv,UserORG,DatumOrg,Aktivan) VALUES (99,'NABAVNI ARTIKLI','IMPORT ESC','" & _
               Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1)"
      cmd.ExecuteNonQuery()
      Label2.Text = ml_string(3975, "Učitavam prodajne artikle...")

      Application.DoEvents()

      selectCommand = "select * from proart"

      da99 = New System.Data.OleDb.OleDbDataAdapter(selectCommand, oleConnection)
      ProArt = New DataTable("proart")
      da99.Fill(ProArt)

      ProgressBar1.Maximum = Math.Max(0, ProArt.Rows.Count - 1)
      ProgressBar1.Value = 0


      For i = 0 To ProArt.Rows.Count - 1
        ProgressBar1.Value = i
        Application.DoEvents()
        ' The flag computed here is 1 when the group's SifraPorGr is 3 or 4. In the INSERT below
        ' it goes to the Hrana column, while the Porez column always gets ttt, which is 4.
        If SifProdGr(ProArt.Rows(i).Item("SifraPRG")) = 3 Or SifProdGr(ProArt.Rows(i).Item("SifraPRG")) = 4 Then
          porez = 1
        Else
          porez = 0
        End If
        ' The group's SifraPodPorGr is remapped as 1 to 3, 2 to 1 and 3 to 2, and any other value
        ' is kept. The result is written to PP, and PPDa is 1 whenever it is non-zero. Example: 2
        ' gives PP 1 and PPDa 1.
        sifodjel = SifProdPodGr(ProArt.Rows(i).Item("SifraPRG"))
        ttt = 4

        If sifodjel = 1 Then
          sifodjel = 3

        ElseIf sifodjel = 2 Then
          sifodjel = 1

        ElseIf sifodjel = 3 Then
          sifodjel = 2

        End If


        id = 0

        ' An article whose Sifra is already stored in IDArtiklaVanjski is skipped, so a repeated
        ' code in proart creates only one article. CLng fails on a non-numeric Sifra.
        drs = SelectResult("Select * from Artikli where IDArtiklaVanjski=" & CLng(Trim(ProArt.Rows(i).Item("Sifra"))), Nothing, True)

        If drs.Rows.Count = 0 Then

          ' Sales articles get Vrsta 0, Aktivan 1, Orderman 1 and JMJ 1. DugiNaziv becomes the
          ' full name and Naziv becomes the till name.
          cmd.CommandText = "INSERT INTO Artikli (Naziv,NazivKasa,Odjel,Porez,PPDa,PP,Vrsta,Aktivan,Orderman,Hrana,UserOrg,DatumOrg,JMJ,IDArtiklaVanjski) VALUES ('" & _
         Trim(Replace(ProArt.Rows(i).Item("DugiNaziv"), "'", "''")) & "','" & _
            Trim(Replace(ProArt.Rows(i).Item("Naziv"), "'", "''")) & "'," & _
          "@Odjel," & _
            ttt & "," & IIf((sifodjel = 0), 0, 1) & "," & sifodjel & "," & _
          "0" & "," & _
          "1" & "," & _
          "1" & "," & _
          porez & ",'" & _
            "IMPORT ESC" & "','" & _
            Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
             "1,@IDArtiklaVanjski); " & _
              "select ID from Artikli where (ID=SCOPE_IDENTITY())"
          cmd.Parameters.AddWithValue("@Odjel", ProArt.Rows(i).Item("SifraPRG"))
          cmd.Parameters.AddWithValue("@IDArtiklaVanjski", Trim(ProArt.Rows(i).Item("Sifra")))

          id = cmd.ExecuteScalar()
          cmd.Parameters.Clear()

          ' The trimmed external Sifra is also used as the article's barcode.
          cmd.CommandText = "INSERT INTO EAN (Idartikla, EAN) VALUES (" & id & ",@EAN)"
          cmd.Parameters.AddWithValue("@EAN", Trim(ProArt.Rows(i).Item("Sifra")))

          cmd.ExecuteNonQuery()
          cmd.Parameters.Clear()

        End If

      Next

      Label2.Text = ml_string(3976, "Učitavam nabavne artikle...")

      Application.DoEvents()

      selectCommand = "select * from osart"

      da7 = New System.Data.OleDb.OleDbDataAdapter(selectCommand, oleConnection)
      OsArt = New DataTable("osart")
      da7.Fill(OsArt)
      ProgressBar1.Maximum = Math.Max(0, OsArt.Rows.Count - 1)
      ProgressBar1.Value = 0


      For i = 0 To OsArt.Rows.Count - 1
        ProgressBar1.Value = i
        Application.DoEvents()

        ' Purchase articles are matched on IDOdjelVanjski, a separate key from sales articles, so
        ' the two tables' codes can overlap without clashing.
        drs = SelectResult("Select * from Artikli where IDOdjelVanjski=" & CLng(Trim(OsArt.Rows(i).Item("Sifra"))), Nothing, True)

        If drs.Rows.Count = 0 Then
          ' Purchase articles get department 99, Porez 4, Vrsta 2, Aktivan 1 and JMJ 1, and
          ' Orderman, Hrana, PPDa and PP are all 0. The same Naziv fills both name columns.
          cmd.CommandText = "INSERT INTO Artikli (Naziv,NazivKasa,Odjel,Porez,PPDa,PP,Vrsta,Aktivan,Orderman,Hrana,UserOrg,DatumOrg,JMJ,IDOdjelVanjski) VALUES ('" & _
          Trim(Replace(OsArt.Rows(i).Item("Naziv"), "'", "''")) & "','" & _
             Trim(Replace(OsArt.Rows(i).Item("Naziv"), "'", "''")) & "',99,4,0,0,2,1,0,0,'IMPORT ESC','" & _
             Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1,@IDOdjelVanjski)"
          cmd.Parameters.AddWithValue("@IDOdjelVanjski", Trim(OsArt.Rows(i).Item("Sifra")))
            
          cmd.ExecuteNonQuery()
          cmd.Parameters.Clear()
        End If

      Next

      Label2.Text = ml_string(3977, "Učitavam normative...")
    
      Application.DoEvents()

      selectCommand = "select * from normativ"

      da8 = New System.Data.OleDb.OleDbDataAdapter(selectCommand, oleConnection)
      Dim norm As DataTable
      norm = New DataTable("normativ")
      da8.Fill(norm)

      ProgressBar1.Maximum = norm.Rows.Count - 1
      ProgressBar1.Value = 0
      Dim iA As Integer = 0
      Dim [iS] As Integer = 0
      Dim drs2 As DataTable
      drs2 = Nothing

      For i = 0 To norm.Rows.Count - 1
        ProgressBar1.Value = i
        Application.DoEvents()
        ' A norm needs both its sales article (SifraPA through IDArtiklaVanjski) and its
        ' ingredient (SifraOAPA through IDOdjelVanjski). If either is missing, the row is dropped.
        ' This is why both article steps must run first.
        If IsNumeric(norm.Rows(i).Item("SifraPA")) Then

          drs2 = SelectResult("Select ID from Artikli where IDArtiklaVanjski=" & CInt(norm.Rows(i).Item("SifraPA")), Nothing, True)
          If drs2.Rows.Count > 0 Then
            iA = drs2.Rows(0)("ID")

            drs2 = SelectResult("Select ID from Artikli where IDOdjelVanjski=" & CInt(norm.Rows(i).Item("SifraOAPA")), Nothing, True)

            If drs2.Rows.Count > 0 Then
            
              [iS] = drs2.Rows(0)("ID")

              cmd.CommandText = "INSERT INTO Normativi (IDartikla,IDSastojka,NormativNeto,NormativBruto,UserORG,DatumOrg) VALUES (" & _
               iA & "," & _
               [iS] & "," & _
                "@NormativNeto,@NormativBruto,'IMPORT ESC','" & _
                 Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"
              ' Kolicina is written as both the net and the gross quantity.
              cmd.Parameters.AddWithValue("@NormativNeto", DecimalnaVrijednost(norm.Rows(i).Item("Kolicina")))
              cmd.Parameters.AddWithValue("@NormativBruto", DecimalnaVrijednost(norm.Rows(i).Item("Kolicina")))

              cmd.ExecuteNonQuery()
              cmd.Parameters.Clear()
            End If
          End If
        End If

      Next
      Label2.Text = ml_string(3978, "Učitavam cjenik...")

      Application.DoEvents()

      selectCommand = "select * from cjenik"
      da9 = New System.Data.OleDb.OleDbDataAdapter(selectCommand, oleConnection)
      Cjenik = New DataTable("cjenik")
      da9.Fill(Cjenik)

      ProgressBar1.Maximum = Cjenik.Rows.Count - 1
      ProgressBar1.Value = 0
      For i = 0 To Cjenik.Rows.Count - 1
        ProgressBar1.Value = i
        Application.DoEvents()

        If IsNumeric(Cjenik.Rows(i).Item("Cijena")) Then

          ' Only numeric prices other than "0" are imported. Each one becomes a price row for the
          ' cost centre in Objekt and till 1, linked to the article found by SifraArt.
          If Cjenik.Rows(i).Item("Cijena") <> "0" Then
            drs2 = SelectResult("Select ID from Artikli where IDArtiklaVanjski=" & CInt(Cjenik.Rows(i).Item("SifraArt")), Nothing, True)
            If drs2.Rows.Count > 0 Then
              iA = drs2.Rows(0)("ID")
              cmd.CommandText = "INSERT INTO Cjenik (MT,Kasa,IDartikla,MPC1,UserKreiranja,DatumKreiranja) VALUES (@MT" & _
                ",1," & _
                iA & "," & _
                "@MPC1" & _
                 ",'" & "IMPORT ESC" & "','" & _
               Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"
              cmd.Parameters.AddWithValue("@MT", Cjenik.Rows(i).Item("Objekt"))
              cmd.Parameters.AddWithValue("@MPC1", DecimalnaVrijednost(Cjenik.Rows(i).Item("Cijena")))

              cmd.ExecuteNonQuery()
              cmd.Parameters.Clear()
            End If
          End If

        End If

      Next

    End If

    Label2.Text = ml_string(3979, "Učitavam operatere i kartice...")

    Application.DoEvents()
    ' Runs in both modes. Each korisnik row goes to at most one target, tested in this order:
    ' operator, loyalty card, then address book.
    selectCommand = "select * from korisnik"
    da10 = New System.Data.OleDb.OleDbDataAdapter(selectCommand, oleConnection)
    Korisnik = New DataTable("korisnik")
    da10.Fill(Korisnik)
    ProgressBar1.Maximum = Korisnik.Rows.Count - 1
    ProgressBar1.Value = 0
    For i = 0 To Korisnik.Rows.Count - 1
      ProgressBar1.Value = i
      Application.DoEvents()

      ' Staff rows flagged for the till become operators. Naziv1 is used as both name and
      ' username, and SifraKasa as both password and short code.
      If Trim(Korisnik.Rows(i).Item("OsobljeFlag")) = "D" And Trim("" & Korisnik.Rows(i).Item("SlatiNaKasu")) = "D" Then
        cmd.CommandText = "INSERT INTO Operateri (Sifra,ImeOperatera,Username,Pwd,UserOrg,DatumOrg,KratkaSifra,SamoKasa) VALUES ('',@ImeOperatera,@Username,@Pwd,'" & _
          "IMPORT ESC" & "','" & _
          Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@KratkaSifra,0)"
        cmd.Parameters.AddWithValue("@ImeOperatera", Trim(Korisnik.Rows(i).Item("Naziv1")))
        cmd.Parameters.AddWithValue("@Username", Trim(Korisnik.Rows(i).Item("Naziv1")))
        cmd.Parameters.AddWithValue("@Pwd", Trim("" & Korisnik.Rows(i).Item("SifraKasa")))
        cmd.Parameters.AddWithValue("@KratkaSifra", Trim("" & Korisnik.Rows(i).Item("SifraKasa")))

        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

      ElseIf Trim(Korisnik.Rows(i).Item("OsobljeFlag")) = "N" And Trim("" & Korisnik.Rows(i).Item("SlatiNaKasu")) = "D" _
        And Len(Trim(IIf(IsDBNull(Korisnik.Rows(i).Item("SifraKasa")), "", Korisnik.Rows(i).Item("SifraKasa")))) > 0 Then


        ' Non-staff till rows with a non-empty SifraKasa become loyalty cards with a fixed
        ' validity range. The card name joins Naziv1 and Naziv2 with " - ", and JMBG fills
        ' OIBKorisnika.
        cmd.CommandText = "INSERT INTO LoyalityCard(Kartica,NazivKorisnika,Grad,AdresaKorisnika,OIBKorisnika,KorisnikOd,VrijediDo,Aktivan, UserOrg,DatumOrg) VALUES(@Kartica,@NazivKorisnika,@Grad,@AdresaKorisnika,@OIBKorisnika,'" & _
                "2011-12-01" & "','" & _
                "2050-12-31" & "',1,'" & "IMPORT ESC" & "','" & _
                Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"
        cmd.Parameters.AddWithValue("@Kartica", Trim("" & Korisnik.Rows(i).Item("SifraKasa")))
        cmd.Parameters.AddWithValue("@NazivKorisnika", Trim("" & Korisnik.Rows(i).Item("Naziv1")) & " - " & Trim("" & Korisnik.Rows(i).Item("Naziv2")))
        cmd.Parameters.AddWithValue("@Grad", Trim("" & Korisnik.Rows(i).Item("Grad")))
        cmd.Parameters.AddWithValue("@AdresaKorisnika", Trim("" & Korisnik.Rows(i).Item("Ulica")))
        cmd.Parameters.AddWithValue("@OIBKorisnika", Trim("" & Korisnik.Rows(i).Item("JMBG")))

        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()


      ElseIf Trim(Korisnik.Rows(i).Item("DobavljacFlag")) = "D" Or Trim("" & Korisnik.Rows(i).Item("KupacFlag")) = "D" Then
       
        ' Suppliers and customers go to the address book with JMBG as PB. Kupac and Dobavljac are
        ' set from their own flags, so one row can be both.
        cmd.CommandText = "INSERT INTO Adresar(PB,NazivTvrtke,Adresa,Grad,Tel1,Kupac,Dobavljac,UserOrg, DatumOrg) VALUES(@PB,@NazivTvrtke,@Adresa,@Grad,@Tel1," & _
         IIf(Trim(Korisnik.Rows(i).Item("KupacFlag")) = "D", 1, 0) & "," & _
         IIf(Trim(Korisnik.Rows(i).Item("DobavljacFlag")) = "D", 1, 0) & ",'" & _
             "IMPORT ESC" & "','" & _
                Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"
        cmd.Parameters.AddWithValue("@PB", Trim("" & Korisnik.Rows(i).Item("JMBG")))
        cmd.Parameters.AddWithValue("@NazivTvrtke", Trim("" & Korisnik.Rows(i).Item("Naziv1")))
        cmd.Parameters.AddWithValue("@Adresa", Trim("" & Korisnik.Rows(i).Item("Ulica")))
        cmd.Parameters.AddWithValue("@Grad", Trim("" & Korisnik.Rows(i).Item("Grad")))
        cmd.Parameters.AddWithValue("@Tel1", Trim("" & Korisnik.Rows(i).Item("Tel")))

        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
      End If

    Next

    If chkKorisnik.Checked Then
    Else


      Label2.Text = ml_string(3980, "Učitavam mjesta troška i brivovik...")

      Application.DoEvents()

      selectCommand = "select * from objekti"
      da10 = New System.Data.OleDb.OleDbDataAdapter(selectCommand, oleConnection)
      Objekti = New DataTable("OBJEKTI")
      da10.Fill(Objekti)

      ProgressBar1.Maximum = Objekti.Rows.Count - 1
      ProgressBar1.Value = 0
      ' Each object becomes a cost centre with a single till "Kasa 1". The @MT parameter is shared
      ' by both INSERTs and cleared only after the second one.
      For i = 0 To Objekti.Rows.Count - 1

        cmd.CommandText = "INSERT INTO MT (MT,NazivMT,UserOrg,DatumOrg) VALUES (@MT,'" & _
         Replace(Objekti.Rows(i).Item("Naziv"), "'", "''") & "','IMPORT ESC','" & _
          Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"
        cmd.Parameters.AddWithValue("@MT", Objekti.Rows(i).Item("Sifra"))

        cmd.ExecuteNonQuery()

        cmd.CommandText = "INSERT INTO BRIVOVIK (MT,BrBrivovik,NazivBrivovik) VALUES (@MT" & _
          ",1,'Kasa 1')"

        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

      Next
      ' Pruning runs in a fixed order, and each DELETE relies on the one before it. First, sales
      ' articles with no price are removed. Then norms whose article is gone. Then purchase
      ' articles used by no remaining norm. Finally, norms whose ingredient is gone.
      If RadioButton2.Checked Then


        cmd.CommandText = "delete from artikli where vrsta=0 and ID not in(select IDArtikla from Cjenik)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "delete from Normativi where idartikla not in (select id from Artikli where Vrsta=0)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "delete from artikli where vrsta=2 and id not in (select idsastojka from Normativi)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "delete from Normativi where idsastojka not in (select id from Artikli where Vrsta=2)"
        cmd.ExecuteNonQuery()


      End If
    End If
    Label2.Visible = False
    ProgressBar1.Visible = False
    oleConnection.Close()
    CMessageBox.Show("Podaci učitani !", "ESC", MessageBoxButtons.OK, MessageBoxIcon.Information)

  End Sub
  ''' <summary>
  ''' Does the same job as ESC but reads pipe-delimited text files in code page 1250. Each file is
  ''' read twice: once to count lines for the progress bar, then line by line to import. Unlike ESC,
  ''' departments are inserted only when their ID is new, and new articles store the external code
  ''' from field 1.
  ''' </summary>
  Sub ESC2()

    Dim sConnectionString As String

    sConnectionString = ""
    sConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox1.Text & ";Extended Properties=Paradox 5.x"
    Dim oleConnection As OleDbConnection

    Dim SifProdGr() As Integer
    Dim SifProdPodGr() As Integer

    Dim linija As String
    Dim porez As Integer
    Dim ttt As Integer
    Dim sifodjel As Integer
    Dim ppp As Integer
    Dim id As Integer
    Dim sTextFile As String
    Dim separators As String()
    Dim splitLines As String()

    oleConnection = New System.Data.OleDb.OleDbConnection(sConnectionString)

    ' All seven text files must exist before anything is deleted.
    If Dir(TextBox1.Text & "CJENIK.TXT") = "" Then
      MsgBox(ml_string(3981, "Nedostaje cjenik.TXT !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "NORMATIV.TXT") = "" Then
      MsgBox(ml_string(3982, "Nedostaje normativ.TXT !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "PROART.TXT") = "" Then
      MsgBox(ml_string(3983, "Nedostaje proart.TXT !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "OSART.TXT") = "" Then
      MsgBox(ml_string(3984, "Nedostaje osart.TXT !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "PRODGRUP.TXT") = "" Then
      MsgBox(ml_string(3985, "Nedostaje prodgrup.TXT !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "OBJEKTI.TXT") = "" Then
      MsgBox(ml_string(3986, "Nedostaje objekti.TXT !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    If Dir(TextBox1.Text & "KORISNIK.TXT") = "" Then
      MsgBox(ml_string(3987, "Nedostaje korisnik.TXT !"), MsgBoxStyle.Critical, ml_string(3382, "GREŠKA"))
      Exit Sub
    End If

    oleConnection.Open()

    Dim cmd As SqlCommand

    cmd = New SqlClient.SqlCommand("", myConnection)
    Dim objline() As Object
    Dim drs As DataTable

    If chkKorisnik.Checked Then

      cmd.CommandText = "TRUNCATE TABLE Adresar"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Operateri"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE LoyalityCard"
      cmd.ExecuteNonQuery()


    Else
      Label2.Text = ml_string(3961, "Brišem bazu...")
     
      Application.DoEvents()
      cmd.CommandText = "TRUNCATE TABLE Odjeli"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Artikli"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE EAN"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Normativi"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Cjenik"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Adresar"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE AdresarEvidencijski"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Operateri"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE LoyalityCard"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE MT"
      cmd.ExecuteNonQuery()
      cmd.CommandText = "TRUNCATE TABLE Brivovik"
      cmd.ExecuteNonQuery()

      id = 0

      Label2.Visible = True
      ProgressBar1.Visible = True

      Label2.Text = ml_string(3974, "Učitavam odjele...")
  
      Application.DoEvents()


      ' Both arrays are indexed by the department code from field 1, so codes must lie in 0..999.
      ReDim SifProdGr(999)
      ReDim SifProdPodGr(999)

      ' This first pass only counts lines. Splitting on NewLine with StringSplitOptions.None
      ' counts a trailing empty segment. The + 1 covers the last loop pass, which raises id once
      ' more before ReadLine returns Nothing. Example: 10 lines with a final newline give 11 parts
      ' and Maximum 12, and id reaches 11.
      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\PRODGRUP.TXT", System.Text.Encoding.GetEncoding(1250))

        sTextFile = sReader.ReadToEnd()

        separators = New String(0) {}

        separators(0) = System.Environment.NewLine

        splitLines = sTextFile.Split(separators, System.StringSplitOptions.None)

        ProgressBar1.Maximum = splitLines.Length + 1
      End Using

      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\PRODGRUP.TXT", System.Text.Encoding.GetEncoding(1250))

        id = 0
        While 1
          Label2.Text = ml_string(3988, "Učitavam odjele...  ") & id.ToString()
       
          id += 1
          ProgressBar1.Value = id

          Application.DoEvents()

          linija = sReader.ReadLine()
          ' ReadLine returns Nothing only at end of file, which is the only way out of the loop.
          If linija Is Nothing Then Exit While

          objline = Split(linija, "|")
          ' Lines with fewer than three fields are skipped. A line that passes here and has a
          ' numeric field 1 must still have at least six fields, because fields 3 to 5 are read.
          If UBound(objline) < 2 Then Continue While

          If Not IsNothing(objline) Then
            If IsNumeric(objline(1)) Then

              Dim SifraOdjela As String
              Dim sifraPorGr As String
              Dim SifraPodPorGr As String
              Dim sName As String
              Dim sPorez As String
              ' Field layout: 1 is the department code, 2 the name, 3 and 4 the two group codes, 5
              ' the tax code.
              SifraOdjela = Trim(objline(1))
              sName = Trim(objline(2))
              SifraPodPorGr = Trim(objline(3))
              sifraPorGr = Trim(objline(4))
              sPorez = Trim(objline(5))

              ' A department ID already present is not inserted again, so duplicate codes in the
              ' file are tolerated.
              drs = SelectResult("Select * from Odjeli where ID=" & CInt(objline(1)), Nothing, True)
              If drs.Rows.Count = 0 Then

                cmd.CommandText = "INSERT INTO Odjeli (ID,Naziv,UserORG,DatumOrg,Aktivan) VALUES (" & CInt(objline(1)) & ",'" & _
                Replace(objline(2), "'", "''") & "','IMPORT ESC','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1)"
                cmd.ExecuteNonQuery()

              End If

              ' Field 3 goes to SifProdGr and field 4 to SifProdPodGr, and an empty field is
              ' stored as 0. "0 +" turns the text code into a number to index with.
              If Len(SifraPodPorGr) = 0 Then
                SifProdGr(0 + SifraOdjela) = 0
              Else
                SifProdGr(0 + SifraOdjela) = 0 + SifraPodPorGr
              End If
              If Len(sifraPorGr) = 0 Then
                SifProdPodGr(0 + SifraOdjela) = 0
              Else
                SifProdPodGr(0 + SifraOdjela) = 0 + sifraPorGr
              End If

            End If


          End If
          If Not linija Is Nothing Then Continue While
          Exit While

        End While

        ' Department 99 for purchase articles is added only if the file did not already define it.
        drs = SelectResult("Select * from Odjeli where ID=99", Nothing, True)
        If drs.Rows.Count = 0 Then
          cmd.CommandText = "INSERT INTO Odjeli (ID,Naziv,UserORG,DatumOrg,Aktivan) VALUES (99,'NABAVNI ARTIKLI','IMPORT ESC','" & _
                       Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1)"
          cmd.ExecuteNonQuery()
        End If
      End Using

      Label2.Text = ml_string(3975, "Učitavam prodajne artikle...")

      Application.DoEvents()


      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\PROART.TXT", System.Text.Encoding.GetEncoding(1250))

        sTextFile = sReader.ReadToEnd()

        separators = New String(0) {}

        separators(0) = System.Environment.NewLine

        splitLines = sTextFile.Split(separators, System.StringSplitOptions.None)

        ProgressBar1.Maximum = splitLines.Length + 1
      End Using

      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\PROART.TXT", System.Text.Encoding.GetEncoding(1250))

        id = 0
        While 1
          Label2.Text = ml_string(3989, "Učitavam prodajne artikle...  ") & id.ToString()
       
          id += 1
          ProgressBar1.Value = id

          Application.DoEvents()

          linija = sReader.ReadLine()
          If linija Is Nothing Then Exit While

          objline = Split(linija, "|")
          If UBound(objline) < 2 Then Continue While

          If Not IsNothing(objline) Then
            If IsNumeric(objline(1)) Then

              ' Field 3 holds the article's department code. It selects the tax flag and the PP
              ' remapping exactly as in ESC: 1 becomes 3, 2 becomes 1, and 3 becomes 2.
              If SifProdGr(0 + objline(3)) = 3 Or SifProdGr(0 + objline(3)) = 4 Then
                porez = 1
              Else
                porez = 0
              End If
              sifodjel = SifProdPodGr(0 + objline(3))
              ttt = 4


              If sifodjel = 1 Then
                sifodjel = 3

              ElseIf sifodjel = 2 Then
                sifodjel = 1

              ElseIf sifodjel = 3 Then
                sifodjel = 2

              End If

              ppp = 0

              ' Existing articles are found by the numeric code in field 1. New ones store field 7
              ' as the full name, field 2 as the till name and field 1 as IDArtiklaVanjski.
              drs = SelectResult("Select * from Artikli where IDArtiklaVanjski=" & CInt(objline(1)), Nothing, True)
              If drs.Rows.Count = 0 Then

                cmd.CommandText = "INSERT INTO Artikli (Naziv,NazivKasa,Odjel,Porez,PPDa,PP,Vrsta,Aktivan,Orderman,Hrana,UserOrg,DatumOrg,JMJ,IDArtiklaVanjski) VALUES ('" & _
                Trim(Replace(objline(7), "'", "''")) & "','" & _
                Trim(Replace(objline(2), "'", "''")) & "'," & _
                "@Odjel," & _
                ttt & "," & IIf((sifodjel = 0), 0, 1) & "," & sifodjel & "," & _
                "0" & "," & _
                "1" & "," & _
                "1" & "," & _
                porez & ",'" & _
                "IMPORT ESC" & "','" & _
                Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                 "1," & Trim(objline(1)) & "); " & _
                 "select ID from Artikli where (ID=SCOPE_IDENTITY())"

                ' The department is passed through DecimalnaVrijednost, so a code written with a
                ' decimal comma is still parsed.
                cmd.Parameters.AddWithValue("@Odjel", DecimalnaVrijednost(objline(3)))

                ppp = cmd.ExecuteScalar()
                cmd.Parameters.Clear()

              Else
                ppp = drs.Rows(0)("ID")
              End If

              ' A barcode equal to the field 1 code is added only for articles created in this
              ' pass.
              If drs.Rows.Count = 0 Then
                cmd.CommandText = "INSERT INTO EAN (Idartikla, EAN) VALUES (" & ppp & ",'" & Trim(objline(1)) & "')"

                cmd.ExecuteNonQuery()
              End If


            End If

          End If
          If Not linija Is Nothing Then Continue While
          Exit While

        End While
      End Using


      Label2.Text = ml_string(3976, "Učitavam nabavne artikle...")

      Application.DoEvents()


      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\OSART.TXT", System.Text.Encoding.GetEncoding(1250))

        sTextFile = sReader.ReadToEnd()

        separators = New String(0) {}

        separators(0) = System.Environment.NewLine

        splitLines = sTextFile.Split(separators, System.StringSplitOptions.None)

        ProgressBar1.Maximum = splitLines.Length + 1
      End Using

      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\OSART.TXT", System.Text.Encoding.GetEncoding(1250))
        id = 0
        While 1
          Label2.Text = ml_string(3990, "Učitavam nabavne artikle...  ") & id.ToString()
       
          id += 1
          ProgressBar1.Value = id

          Application.DoEvents()

          linija = sReader.ReadLine()
          If linija Is Nothing Then Exit While

          objline = Split(linija, "|")

          If UBound(objline) < 2 Then Continue While

          If Not IsNothing(objline) Then
            If IsNumeric(objline(1)) Then


              If SifProdGr(0 + objline(3)) = 3 Or SifProdGr(0 + objline(3)) = 4 Then
                porez = 1
              Else
                porez = 0
              End If
              sifodjel = SifProdPodGr(0 + objline(3))
              ttt = 4

              If sifodjel = 1 Then
                sifodjel = 3

              ElseIf sifodjel = 2 Then
                sifodjel = 1

              ElseIf sifodjel = 3 Then
                sifodjel = 2

              End If

              ppp = 0

              ' Purchase articles are matched by field 1 on IDOdjelVanjski and get the same fixed
              ' values as in ESC, with field 2 as both names.
              drs = SelectResult("Select * from Artikli where IDOdjelVanjski=" & CInt(objline(1)), Nothing, True)
              If drs.Rows.Count = 0 Then

                cmd.CommandText = "INSERT INTO Artikli (Naziv,NazivKasa,Odjel,Porez,PPDa,PP,Vrsta,Aktivan,Orderman,Hrana,UserOrg,DatumOrg,JMJ,IDOdjelVanjski) VALUES ('" & _
                 Trim(Replace(objline(2), "'", "''")) & "','" & _
                Trim(Replace(objline(2), "'", "''")) & "',99,4,0,0,2,1,0,0,'IMPORT ESC','" & _
                 Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1," & Trim(objline(1)) & ")"

                cmd.ExecuteNonQuery()

              End If

            End If

          End If
          If Not linija Is Nothing Then Continue While
          Exit While

        End While
      End Using

      Label2.Text = ml_string(3977, "Učitavam normative...")

      Application.DoEvents()

      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\NORMATIV.TXT", System.Text.Encoding.GetEncoding(1250))

        sTextFile = sReader.ReadToEnd()

        separators = New String(0) {}

        separators(0) = System.Environment.NewLine

        splitLines = sTextFile.Split(separators, System.StringSplitOptions.None)

        ProgressBar1.Maximum = splitLines.Length + 1
      End Using

      Dim iA As Integer
      Dim [iS] As Integer
      Dim drs2 As DataTable

      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\NORMATIV.TXT", System.Text.Encoding.GetEncoding(1250))

        iA = 0
        [iS] = 0
        drs2 = Nothing

        id = 0
        While 1
          Label2.Text = ml_string(3991, "Učitavam normative...  ") & id.ToString()
        
          id += 1
          ProgressBar1.Value = id

          Application.DoEvents()

          linija = sReader.ReadLine()
          If linija Is Nothing Then Exit While

          objline = Split(linija, "|")

          If UBound(objline) < 2 Then Continue While

          If Not IsNothing(objline) Then
            If IsNumeric(objline(1)) Then
              If IsNumeric(objline(1)) Then

                ' Field 1 is the sales article code and field 2 the ingredient code. Both must
                ' already exist for the norm to be written.
                drs2 = SelectResult("Select ID from Artikli where IDArtiklaVanjski=" & 0 + objline(1), Nothing, True)
                If drs2.Rows.Count > 0 Then

                  iA = drs2.Rows(0)("ID")

                  drs2 = SelectResult("Select ID from Artikli where IDOdjelVanjski=" & 0 + objline(2), Nothing, True)
                  If drs2.Rows.Count > 0 Then

                    [iS] = drs2.Rows(0)("ID")

                    cmd.CommandText = "INSERT INTO Normativi (IDartikla,IDSastojka,NormativNeto,NormativBruto,UserORG,DatumOrg) VALUES (" & _
                            iA & "," & _
                            [iS] & "," & _
                            "@NormativNeto,@NormativBruto,'IMPORT ESC','" & _
                                  Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"
                    ' Field 4 is the quantity with any "kn" text removed before parsing. Example:
                    ' "0,25kn" becomes 0.25.
                    cmd.Parameters.AddWithValue("@NormativNeto", DecimalnaVrijednost(Replace(objline(4), "kn", "")))
                    cmd.Parameters.AddWithValue("@NormativBruto", DecimalnaVrijednost(Replace(objline(4), "kn", "")))

                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                  End If

                End If

              End If

            End If

          End If
          If Not linija Is Nothing Then Continue While
          Exit While

        End While
      End Using

      Label2.Text = ml_string(3978, "Učitavam cjenik...")
     
      Application.DoEvents()

      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\CJENIK.TXT", System.Text.Encoding.GetEncoding(1250))

        sTextFile = sReader.ReadToEnd()

        separators = New String(0) {}

        separators(0) = System.Environment.NewLine

        splitLines = sTextFile.Split(separators, System.StringSplitOptions.None)

        ProgressBar1.Maximum = splitLines.Length + 1
      End Using

      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\CJENIK.TXT", System.Text.Encoding.GetEncoding(1250))

        id = 0
        While 1
          Label2.Text = ml_string(3992, "Učitavam cjenik...  ") & id.ToString()
       
          id += 1
          ProgressBar1.Value = id

          Application.DoEvents()

          linija = sReader.ReadLine()
          If linija Is Nothing Then Exit While

          objline = Split(linija, "|")

          If UBound(objline) < 2 Then Continue While

          If Not IsNothing(objline) Then
            ' Field 1 is the cost centre, field 2 the article code and field 3 the price. Only
            ' numeric prices other than "0" are written.
            If IsNumeric(objline(3)) Then

              If objline(3) <> "0" Then
                drs2 = SelectResult("Select ID from Artikli where IDArtiklaVanjski=" & 0 + objline(2), Nothing, True)
                If drs2.Rows.Count > 0 Then
                  iA = drs2.Rows(0)("ID")
                  cmd.CommandText = "INSERT INTO Cjenik (MT,Kasa,IDartikla,MPC1,UserKreiranja,DatumKreiranja) VALUES (" & _
                    0 + objline(1) & ",1," & _
                    iA & "," & _
                    "@MPC1" & _
                     ",'" & "IMPORT ESC" & "','" & _
                   Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"
                  cmd.Parameters.AddWithValue("@MPC1", DecimalnaVrijednost(0 + objline(3)))
                  cmd.ExecuteNonQuery()
                  cmd.Parameters.Clear()
                End If
              End If
            End If
          End If
          If Not linija Is Nothing Then Continue While
          Exit While

        End While
      End Using
    End If

   
    Label2.Text = ml_string(3993, "Učitavam korisnik...")

    Application.DoEvents()

    ' Runs in both modes, like the korisnik step in ESC.
    Using sReader As New System.IO.StreamReader(TextBox1.Text & "\KORISNIK.TXT", System.Text.Encoding.GetEncoding(1250))

      sTextFile = sReader.ReadToEnd()

      separators = New String(0) {}

      separators(0) = System.Environment.NewLine

      splitLines = sTextFile.Split(separators, System.StringSplitOptions.None)

      ProgressBar1.Maximum = splitLines.Length + 1
    End Using

    Using sReader As New System.IO.StreamReader(TextBox1.Text & "\KORISNIK.TXT", System.Text.Encoding.GetEncoding(1250))

      id = 0
      While 1
        Label2.Text = ml_string(3994, "Učitavam korisnik...  ") & id.ToString()
     
        id += 1
        ProgressBar1.Value = id

        Application.DoEvents()

        linija = sReader.ReadLine()
        If linija Is Nothing Then Exit While

        objline = Split(linija, "|")

        If UBound(objline) < 2 Then Continue While

        If Not IsNothing(objline) Then
          ' VB And evaluates both sides, so field 21 is read for every line with at least three
          ' fields. Such lines need at least 22 fields. Field 2 is the staff flag, 21 the till
          ' flag and 22 the till code.
          If Trim(objline(2)) = "D" And Trim(objline(21)) = "D" Then

            cmd.CommandText = "INSERT INTO Operateri (Sifra,ImeOperatera,Username,Pwd,UserOrg,DatumOrg,KratkaSifra,SamoKasa) VALUES ('',@ImeOperatera,@Username,@Pwd,'" & _
            "IMPORT ESC" & "','" & _
            Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@KratkaSifra,0)"
            cmd.Parameters.AddWithValue("@ImeOperatera", Trim(objline(6)))
            cmd.Parameters.AddWithValue("@Username", Trim(objline(6)))
            cmd.Parameters.AddWithValue("@Pwd", Trim("" & objline(22)))
            cmd.Parameters.AddWithValue("@KratkaSifra", Trim("" & objline(22)))


            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
          ElseIf Trim(objline(2)) = "N" And Trim("" & objline(21)) = "D" _
            And Len(Trim(objline(22))) > 0 Then


            ' Loyalty cards take fields 6 and 7 for the name, 10 for the city, 9 for the address
            ' and 18 for OIBKorisnika.
            cmd.CommandText = "INSERT INTO LoyalityCard(Kartica,NazivKorisnika,Grad,AdresaKorisnika,OIBKorisnika,KorisnikOd,VrijediDo,Aktivan, UserOrg,DatumOrg) VALUES(@Kartica,@NazivKorisnika,@Grad,@AdresaKorisnika,@OIBKorisnika,'" & _
                    "2011-12-01" & "','" & _
                    "2050-12-31" & "',1,'" & "IMPORT ESC" & "','" & _
                    Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"
            cmd.Parameters.AddWithValue("@Kartica", Trim("" & objline(22)))
            cmd.Parameters.AddWithValue("@NazivKorisnika", Trim("" & objline(6)) & " - " & Trim("" & objline(7)))
            cmd.Parameters.AddWithValue("@Grad", Trim("" & objline(10)))
            cmd.Parameters.AddWithValue("@AdresaKorisnika", Trim("" & objline(9)))
            cmd.Parameters.AddWithValue("@OIBKorisnika", Trim("" & objline(18)))

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

          ElseIf Trim(objline(3)) = "D" Or Trim("" & objline(4)) = "D" Then


            ' Field 4 sets Kupac and field 3 sets Dobavljac. Field 18 becomes PB and field 11 the
            ' phone.
            cmd.CommandText = "INSERT INTO Adresar(PB,NazivTvrtke,Adresa,Grad,Tel1,Kupac,Dobavljac,UserOrg, DatumOrg) VALUES(@PB,@NazivTvrtke,@Adresa,@Grad,@Tel1," & _
              IIf(Trim(objline(4)) = "D", 1, 0) & "," & _
              IIf(Trim(objline(3)) = "D", 1, 0) & ",'" & _
              "IMPORT ESC" & "','" & _
              Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"
            cmd.Parameters.AddWithValue("@PB", Trim("" & objline(18)))
            cmd.Parameters.AddWithValue("@NazivTvrtke", Trim("" & objline(6)))
            cmd.Parameters.AddWithValue("@Adresa", Trim("" & objline(9)))
            cmd.Parameters.AddWithValue("@Grad", Trim("" & objline(10)))
            cmd.Parameters.AddWithValue("@Tel1", Trim("" & objline(11)))

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
          End If
       
        End If
        If Not linija Is Nothing Then Continue While
        Exit While
     
      End While
    End Using

    ' Cost centres, tills and pruning are skipped in korisnik-only mode.
    If chkKorisnik.Checked Then
    Else
      Label2.Text = ml_string(3995, "Učitavam objekte...")

      Application.DoEvents()


      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\OBJEKTI.TXT", System.Text.Encoding.GetEncoding(1250))

        sTextFile = sReader.ReadToEnd()

        separators = New String(0) {}

        separators(0) = System.Environment.NewLine

        splitLines = sTextFile.Split(separators, System.StringSplitOptions.None)

        ProgressBar1.Maximum = splitLines.Length + 1
      End Using

      Using sReader As New System.IO.StreamReader(TextBox1.Text & "\OBJEKTI.TXT", System.Text.Encoding.GetEncoding(1250))

        id = 0
        While 1
          Label2.Text = ml_string(3996, "Učitavam objekte...  ") & id.ToString()
       
          id += 1
          ProgressBar1.Value = id

          Application.DoEvents()

          linija = sReader.ReadLine()
          If linija Is Nothing Then Exit While

          objline = Split(linija, "|")

          If UBound(objline) < 2 Then Continue While

          If Not IsNothing(objline) Then
            If IsNumeric(objline(1)) Then

         
              ' Field 1 is the cost centre code and field 3 its name. Each object also gets one
              ' till, "Kasa 1".
              cmd.CommandText = "INSERT INTO MT (MT,NazivMT,UserOrg,DatumOrg) VALUES (" & 0 + objline(1) & ",'" & _
               Replace(objline(3), "'", "''") & "','IMPORT ESC','" & _
                Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"

              cmd.ExecuteNonQuery()

              cmd.CommandText = "INSERT INTO BRIVOVIK (MT,BrBrivovik,NazivBrivovik) VALUES (" & 0 + objline(1) & _
                ",1,'Kasa 1')"

              cmd.ExecuteNonQuery()
            End If
          End If
          If Not linija Is Nothing Then Continue While
          Exit While

        End While
      End Using
      ' This is the same four-step prune as in ESC, in the same order.
      If RadioButton2.Checked Then

        cmd.CommandText = "delete from artikli where vrsta=0 and ID not in(select IDArtikla from Cjenik)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "delete from Normativi where idartikla not in (select id from Artikli where Vrsta=0)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "delete from artikli where vrsta=2 and id not in (select idsastojka from Normativi)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "delete from Normativi where idsastojka not in (select id from Artikli where Vrsta=2)"
        cmd.ExecuteNonQuery()

      End If
    End If
  
    Label2.Visible = False
    ProgressBar1.Visible = False
    oleConnection.Close()
    CMessageBox.Show(ml_string(3965, "Podaci učitani !"), ml_string(3997, "ESC"), MessageBoxButtons.OK, MessageBoxIcon.Information)

  End Sub

  ''' <summary>
  ''' Turns a value into a Decimal by replacing commas with dots and parsing with invariant culture.
  ''' "12,5" gives 12.5. A value with both grouping and decimal marks, such as "1.234,5", becomes
  ''' "1.234.5" and fails to parse. DBNull or empty input becomes "" and throws.
  ''' </summary>
  Private Function DecimalnaVrijednost(ByVal vrijednost As Object) As Decimal
    Return Decimal.Parse(Replace("" & vrijednost, ",", "."), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)
  End Function

  ''' <summary>
  ''' Preselects the first option, so the ESC importer runs unless the user picks another.
  ''' </summary>
  Private Sub frmImportESC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    cboAplikacija.SelectedIndex = 0
  End Sub
End Class
