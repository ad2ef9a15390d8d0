''' <summary>
''' The licence of this installation: the licence service (srv_lic) answers with the licence's ID
''' and the OIB of the licensed company. Without its answer the licence stays unconfirmed:
''' IDlicence keeps 0 and mOIBKorisnika stays empty.
''' </summary>
Module modRegistracija

    ''' <summary>OIB of the licensed company, as the licence service gave it.</summary>
    Public mOIBKorisnika As String = ""

    ''' <summary>
    ''' Asks the licence service for the licence of this database (the active connection
    ''' IDKonekcije) and takes its answer: True only when the service confirms a licence, whose ID
    ''' and OIB are then kept. A refusal, an answer without a licence or a service that can't be
    ''' reached is a refusal: False, and nothing is taken from it. PrikaziPoruku shows the refusal.
    ''' </summary>
    Public Function check_lic(ByVal IDKonekcije As Integer, ByVal PrikaziPoruku As Boolean) As Boolean
        ' The answer (srv_lic.Lic_Podaci_rezultat) is read by its member names, IDlicence and OIB.
        Dim rezultat As Object = Nothing
        Try
            Dim zahtjev As New srv_lic.Lic_Podaci_zahtjev
            zahtjev.IDlicence = IDlicence
            zahtjev.OIB = mOIBKorisnika
            zahtjev.aplikacija = "SO"
            zahtjev.baza = myConnection.Database
            zahtjev.MT = CInt(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            zahtjev.verzija_app = My.Application.Info.Version.ToString
            zahtjev.datum = Now
            Dim klijent As New srv_lic.SmartLicServiceClient()
            rezultat = klijent.GetLicData(zahtjev)
        Catch ex As Exception
            rezultat = Nothing
        End Try

        If rezultat Is Nothing OrElse rezultat.IDlicence = 0 Then
            If PrikaziPoruku Then
                DevExpress.XtraEditors.XtraMessageBox.Show("LICENCA NIJE POTVRĐENA !" & vbNewLine & "(konekcija " & IDKonekcije & ")", "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return False
        End If

        IDlicence = rezultat.IDlicence
        mOIBKorisnika = "" & rezultat.OIB
        Return True
    End Function

End Module
