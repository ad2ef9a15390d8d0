' Two scenario tests of the partial MainWindowJobsTests class, run against the program the shared
' GlavniProzorFixture started. Each test sets the fixture's cultures on its thread, seeds rows
' through mStart.Izvrsi and opens a screen, either from the ribbon or by constructing it. It then
' drives the screen's controls inside Ishod.Prati and checks the catalog with Broj. Pozovi raises
' the events that only user input would fire. The seeded rows are deleted in Finally, because the
' catalog is shared with every other test of the class.
Imports System.Data.SqlClient
Imports SmartOffice
Imports Xunit

Partial Public Class MainWindowJobsTests

    ''' <summary>
    ''' Each query gets its own connection on the fixture's catalog, apart from the program's
    ''' myConnection. When no row comes back, ExecuteScalar gives Nothing and CInt turns it into 0.
    ''' A Null value throws.
    ''' </summary>
    Private Function Broj(sql As String) As Integer
        Using cn As New SqlConnection(mStart.Baza), cmd As New SqlCommand(sql, cn)
            cn.Open()
            Return CInt(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' Menu designer priprema: the day's menus copied onto the same MT and the same day, while the
    ''' picker holds a time of day, are refused; the menu stays (answering the replace question Yes
    ''' would delete it and copy it back from the deleted rows).
    ''' </summary>
    <Fact>
    Public Sub MenuDesignerPriprema_CopyOntoTheSameMTAndDayKeepsTheMenu()
        ' Culture is per thread, and the test may run on a thread other than the one the login set
        ' up, so both cultures are copied from the fixture.
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        Dim sutra As Date = Date.Today.AddDays(1)
        ' The seeded menu row is valid from tomorrow, written as a bare date, so it lies at
        ' midnight.
        mStart.Izvrsi("INSERT INTO MenuDesignerPriprema (MT, Kasa, IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe, Promjena, Min, Max, VrijediOd) VALUES (1, 0, 9001, 9002, 1, 0, '', 0, 1, 1, '" & sutra.ToString("yyyy-MM-dd") & "')")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_menu_design_priprema.PerformClick())
        Try
            Dim menu As frmMenuDesignerPriprema = ishod.Forme.OfType(Of frmMenuDesignerPriprema)().Single()
            menu.cboMT.SelectedValue = 1L
            ' 08:00 tomorrow has the same day as the seeded row but is not its midnight value.
            ' That is the case where copying onto the same MT and day has to be refused.
            menu.dtpVrijediOd.Value = sutra.AddHours(8)
            ' The default instance of the copy dialog gets a Shown handler that clicks OK, so the
            ' dialog closes with its own preset choices as soon as it appears.
            Dim izbor As frm_kopiranje_menu_priprema = SmartOffice.My.MyProject.Forms.frm_kopiranje_menu_priprema
            AddHandler izbor.Shown, Sub() izbor.btnOK.PerformClick()
            ' Yes answers the replace question. The assertions show that the menu survives even
            ' so.
            Dim kopiranje As Ishod = Ishod.Prati(Sub() menu.btnKopirajDan.PerformClick(), 300, DialogResult.Yes)
            mIzlaz.WriteLine(kopiranje.ToString())
            Assert.Empty(kopiranje.Greske)
            ' The seeded row is still there once and has not been doubled.
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM MenuDesignerPriprema WHERE MT = 1 AND IDMenu = 9001 AND IDArtikla = 9002"))
        Finally
            ishod.Zatvori()
            ' Every row of the table goes, so later tests meet an empty table.
            mStart.Izvrsi("DELETE FROM MenuDesignerPriprema")
        End Try
    End Sub

    ''' <summary>
    ''' Normativi po MT (a sales recipe): an ingredient saved for MT 1, then another MT chosen in the
    ''' combo and an ingredient saved: the second one is in that MT's recipe, not in MT 1's.
    ''' </summary>
    <Fact>
    Public Sub NormativiMT_AnIngredientSavedAfterAnotherMTIsChosenIsInThatMTsRecipe()
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' MT 2 is the second choice in the combo. The dish (Vrsta 9) gets the recipe, and the
        ' ingredient (Vrsta 1) is found through its EAN.
        mStart.Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (2, 'MT 2', 1); " &
                      "INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('JELO', 9, 1, 'NMT1', 1, 1, 0, 0); " &
                      "INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('SOL', 1, 1, 'NMT2', 1, 1, 0, 0); " &
                      "INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) SELECT '3859002', ID, 1 FROM Artikli WHERE Sifra = 'NMT2'")
        ' Broj reads the dish's identity ID, which the form's constructor needs.
        Dim jelo As Integer = Broj("SELECT ID FROM Artikli WHERE Sifra = 'NMT1'")
        Dim normativ As New frmNormativiMT(jelo, "JELO", False, 9)
        Dim ishod As Ishod = Ishod.Prati(Sub() normativ.Show())
        Try
            ' One ingredient entry: the EAN is typed and a lost focus raised so the form looks it
            ' up. Then net and gross are set to the same amount, and Enter on the gross field
            ' saves the line.
            Dim spremi = Sub(neto As Decimal)
                             normativ.txtEANSast.Text = "3859002"
                             Pozovi(normativ.txtEANSast, "OnLostFocus", EventArgs.Empty)
                             normativ.nudNetto.Value = neto
                             normativ.nudBrutto.Value = neto
                             Pozovi(normativ.nudBrutto, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                         End Sub
            Dim unos As Ishod = Ishod.Prati(Sub()
                                                spremi(1D)
                                                ' Setting SelectedValue from code does not raise
                                                ' SelectionChangeCommitted, which Windows Forms
                                                ' raises only for a user's choice, so the event is
                                                ' raised by hand to make the form switch MT.
                                                normativ.cboMT.SelectedValue = 2L
                                                Pozovi(normativ.cboMT, "OnSelectionChangeCommitted", EventArgs.Empty)
                                                ' The second save uses net 2, which tells its row
                                                ' apart from the MT 1 row with net 1.
                                                spremi(2D)
                                            End Sub)
            mIzlaz.WriteLine(unos.ToString())
            Assert.Empty(unos.Greske)
            ' MT 1's recipe must still hold only the first ingredient line.
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM NormS ns INNER JOIN NormG ng ON ns.IdNorm = ng.IdNorm WHERE ng.MT = 1 AND ng.IDArtikla = " & jelo))
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM NormS ns INNER JOIN NormG ng ON ns.IdNorm = ng.IdNorm WHERE ng.MT = 2 AND ng.IDArtikla = " & jelo & " AND ns.NormativNeto = 2"))
        Finally
            ishod.Zatvori()
            ' NormS rows are found through NormG's IdNorm, so they are deleted before their NormG
            ' heads. The EAN goes before its article.
            mStart.Izvrsi("DELETE FROM NormS WHERE IdNorm IN (SELECT IdNorm FROM NormG WHERE IDArtikla = " & jelo & "); DELETE FROM NormG WHERE IDArtikla = " & jelo & "; " &
                          "DELETE FROM EAN WHERE EAN = '3859002'; DELETE FROM Artikli WHERE Sifra IN ('NMT1', 'NMT2'); DELETE FROM MT WHERE MT = 2")
        End Try
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On... method.</summary>
    Private Shared Sub Pozovi(c As Control, metoda As String, e As EventArgs)
        ' The method is looked up by name and the exact runtime type of e, so a KeyEventArgs finds
        ' OnKeyDown(KeyEventArgs). Protected methods inherited from Control are found too. A name
        ' with no match gives Nothing, and the Invoke then throws.
        c.GetType().GetMethod(metoda, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, New Object() {e})
    End Sub

End Class
