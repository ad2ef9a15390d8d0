Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports SmartOffice
Imports Xunit

''' <summary>
''' The transfers to the scales from the main window's commands, with the scales' stand-ins
''' (stubs/Vage) made available as run.sh makes them: their build output on PATH, the vendors'
''' folders below the working folder and the DIGI folder Vage in the local folder. The scale at
''' 127.0.0.1 does not answer.
''' </summary>
<RestoresProgramGlobals>
Public Class ScaleTests
    Implements IClassFixture(Of GlavniProzorFixture)

    Private ReadOnly mStart As GlavniProzorFixture

    Public Sub New(start As GlavniProzorFixture)
        mStart = start
        Threading.Thread.CurrentThread.CurrentCulture = start.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = start.KulturaSucelja
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(ScaleTests).Assembly.CodeBase).LocalPath)
        While Not IO.Directory.Exists(IO.Path.Combine(dir, "stubs"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        Dim vage As String = IO.Path.Combine(dir, "stubs", "Vage", "bin", "Debug", "net48")
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(vage & ":") Then Environment.SetEnvironmentVariable("PATH", vage & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' As run.sh makes them: C: and c: one folder (a program's C:\Smart\... may have made C: first).
        Process.Start("sh", "-c ""[ -e C: ] && [ ! -e c: ] && ln -s C: c:; mkdir -p c:/GWWIN/PODATCI c:/Vaga 'c:/Program Files/DibalCOM'; [ -e C: ] || ln -s c: C:""").WaitForExit()
        IO.Directory.CreateDirectory(mSmartOfficeTalvenor & "/Vage")
        mStart.Izvrsi("DELETE FROM VagaPostavke; INSERT INTO VagaPostavke (Naziv, MT, Aktivno, IPAdresa) VALUES ('VAGA 1', 1, 1, '127.0.0.1')")
    End Sub

    ''' <summary>Clicks the command; gives the program's notice (frmPoruka) it left, if any.</summary>
    Private Function Klikni(komanda As String, Optional odgovor As DialogResult = DialogResult.No) As String
        ' A notice another test left open would be taken for this one's.
        For Each p In Application.OpenForms.OfType(Of frmPoruka)().ToList()
            p.Dispose()
        Next
        Dim stavka As BarItem = CType(GetType(frmGlavniForm).GetProperty(komanda, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(mStart.Glavni), BarItem)
        Dim ishod As Ishod = Ishod.Prati(Sub() stavka.PerformClick(), 300, odgovor)
        Dim poruka As String = String.Join(" | ", Application.OpenForms.OfType(Of frmPoruka)().Select(Function(p) p.lblPoruka.Text))
        ishod.Zatvori()
        Assert.Empty(ishod.Greske)
        Assert.DoesNotContain(ishod.Poruke, Function(p) p.ToUpper().Contains("GREŠK"))
        Assert.True(mStart.Glavni.Visible)
        Return poruka
    End Function

    <Fact>
    Public Sub PrijenosEtiketaWritesTheScalesFilesAndShowsTheFailedTransfer()
        Dim vage As String = IO.Path.Combine(mSmartOfficeTalvenor, "Vage")
        ' The label formats, texts and shop name the scale's vendor leaves in the folder.
        For Each f In {"Formati", "Tekstovi", "NazivTrgovine"}
            IO.File.WriteAllText(IO.Path.Combine(vage, f & ".DAT"), f)
        Next

        Dim poruka As String = Klikni("bb_prijenos_etiketa")

        Assert.Equal("Formati", IO.File.ReadAllText(IO.Path.Combine(vage, "SM127.0.0.1F52.DAT")))
        Assert.Equal("Tekstovi", IO.File.ReadAllText(IO.Path.Combine(vage, "SM127.0.0.1F56.DAT")))
        Assert.Equal("NazivTrgovine", IO.File.ReadAllText(IO.Path.Combine(vage, "SM127.0.0.1F61.DAT")))
        Assert.Contains("IP ADRESA: 127.0.0.1", poruka)
        Assert.Contains("KOMUNIKACIJA NIJE USPJELA", poruka)
    End Sub

    ''' <summary>
    ''' Type 1 writes plu.dat in the vendor's folder and starts its program without waiting; type 4
    ''' writes the scale's file in Vage and shows the answer DIGIWTCP leaves in Vage\result.
    ''' </summary>
    <Theory>
    <InlineData(1, "c:/GWWIN/PODATCI/plu.dat", False)>
    <InlineData(4, "{0}/Vage/SM127.0.0.1F37.DAT", True)>
    Public Sub PrijenosUVageWritesTheTypesFile(vrsta As Integer, datoteka As String, odgovor As Boolean)
        datoteka = String.Format(datoteka, mSmartOfficeTalvenor)
        If IO.File.Exists(datoteka) Then IO.File.Delete(datoteka)
        mStart.Izvrsi("DELETE FROM Vaga; INSERT INTO Vaga (Flag, ZnamSifre) VALUES (0, 0); " &
               "INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez) VALUES ('SIR GAUDA', 9, 1, 'V1', 1, 1); " &
               "INSERT INTO Artikli_Dodatno (IDArtikla, SifraNaVagi, IdeNaVagu) SELECT ID, 7, 1 FROM Artikli WHERE Sifra = 'V1'; " &
               "INSERT INTO KalkulacijeG (MT, Godina, Broj, Datum, Zakljuceno, Storno) VALUES (1, 2026, 9, '2026-01-10', 1, 0); " &
               "INSERT INTO KalkulacijeS (ID, RB, IDArtikla, MPC) SELECT (SELECT MAX(ID) FROM KalkulacijeG), 1, ID, 12.5 FROM Artikli WHERE Sifra = 'V1'")
        ' The type as the settings screen saves it and the start takes it into the settings.
        SaveSetting("Bratenex", "OM", "VagaVrsta", CStr(vrsta))
        Try
            Dim poruka As String = Klikni("bb_prijenos_u_vage", DialogResult.Yes)

            Assert.Contains("1250", IO.File.ReadAllText(datoteka))
            Assert.Equal(odgovor, poruka.Contains("KOMUNIKACIJA NIJE USPJELA"))
        Finally
            mStart.Izvrsi("DELETE FROM KalkulacijeS; DELETE FROM KalkulacijeG; DELETE FROM Artikli_Dodatno; DELETE FROM Artikli WHERE Sifra = 'V1'")
        End Try
    End Sub

End Class
